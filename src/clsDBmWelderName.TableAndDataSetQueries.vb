' Reads rows of the mWelderName table, always both the WelderName and SortOrder columns, into a
' new clsDtmWelderName table or a new clsDsmWelderName set. Each shared function opens its own
' connection from mdlDeclaration.g_strConnectionString. Most of them build the WHERE clause from
' the caller's SqlParameter list: the column name comes from each parameter's name without its
' '@', and the tests are joined with AND. The Like variants compare String values with LIKE and
' all other values with equality. The Sort variants add an ORDER BY only after the text passes a
' pattern of column names with optional ASC or DESC, no state is shared between calls, and every
' failure except a thread abort reaches the caller as an ApplicationException wrapping the
' original error.
Partial Friend NotInheritable Class clsDBmWelderName

    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            ' One test is collected per parameter and they are later joined with AND, so a row
            ' must pass them all. Passing Nothing explicitly for the ParamArray makes the loop
            ' below throw, which the catch reports as an ApplicationException.
            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                ' This check runs inside the Try, so a name without '@' reaches the caller
                ' rewrapped by the general catch below, with the table error prefix in front of
                ' this message.
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                ' Trim removes '@' from both ends of the name, so '@SortOrder' yields the column
                ' [SortOrder] while the placeholder keeps the full name; only names enter the SQL
                ' text, never the values.
                lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                ' Example: parameters @WelderName and @SortOrder produce ... FROM [mWelderName]
                ' WHERE [WelderName] = @WelderName AND [SortOrder] = @SortOrder.
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            ' A new connection is opened per call and released by the Using block even when Open,
            ' the query or Fill throws; the Close below runs only on success and is followed by
            ' the disposal anyway.
            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    ' The parameters were added to the command just above so each placeholder in
                    ' the WHERE text has a value. ADO.NET refuses an SqlParameter that already
                    ' belongs to another command's collection, so callers should pass parameter
                    ' objects not held by another command.
                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        ' Fill adds the selected rows to the new typed table; when nothing
                        ' matches, the caller still gets that empty table rather than Nothing.
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' This handler is listed before the general one, so a thread abort passes on unchanged
            ' instead of being wrapped.
            Throw
        Catch ex As Exception
            ' Every other failure, including the exceptions thrown inside the Try for bad input,
            ' is rewrapped with the original as InnerException, so callers see one exception type.
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        ' This line is only reached after Fill succeeded, since every failing path throws, so the
        ' variable is always assigned here.
        Return dtmDatatable

    End Function

    ''' <summary>
    ''' Applies the same equality filter as GetDataTable with parameters, plus an optional ORDER BY;
    ''' Nothing or blank sort text leaves the rows in whatever order the server returns them.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            ' The sort text is placed into the SQL as written, so it is limited to a list of
            ' column names with ASC or DESC. "[SortOrder] DESC, WelderName" passes, while anything
            ' with quotes, parentheses, semicolons, dashes or other words is rejected before a
            ' connection is opened.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            ' Whitespace-only text passes the pattern, since the whole list in it is optional, but
            ' it is skipped here and so behaves like Nothing. Example: "SortOrder DESC" with one
            ' @WelderName parameter gives ... WHERE [WelderName] = @WelderName ORDER BY SortOrder
            ' DESC, keeping ORDER BY after WHERE as SQL requires.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmDatatable

    End Function

    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                ' The choice follows the runtime type of Value, so Nothing, DBNull.Value, numbers
                ' and dates all take the equality branch below.
                If TypeOf spmParameter.Value Is String Then
                    ' Example: @WelderName with value "%son" becomes [WelderName] LIKE
                    ' @WelderName, matching names that end in son.
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] LIKE " & spmParameter.ParameterName)
                Else
                    ' Example: @SortOrder with value 5 becomes [SortOrder] = @SortOrder.
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
                End If
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmDatatable

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the checked ORDER BY of
    ''' GetDataTableSort; the sort text is appended after the WHERE clause.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                If TypeOf spmParameter.Value Is String Then
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] LIKE " & spmParameter.ParameterName)
                Else
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
                End If
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            ' The sort text is checked after the WHERE text is built but before any connection is
            ' made, so a rejected sort costs no database work; the ApplicationException it throws
            ' is rewrapped by the catch below.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmDatatable

    End Function

    ''' <summary>
    ''' Returns the rows with exactly this WelderName, or an empty table when none match; the SQL
    ''' text is fixed and only the value travels as a parameter.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal strWelderName As String) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName] " & _
                                     "WHERE [WelderName] = @WelderName"

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' AddWithValue infers the SQL type from the .NET value, so the String argument
                    ' is sent as nvarchar and compared as text.
                    cmmSQL.Parameters.AddWithValue("@WelderName", strWelderName)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmDatatable

    End Function

    ''' <summary>
    ''' The second argument is a plain String, so a call with two strings reaches this overload
    ''' rather than the ParamArray one, filtering on WelderName and then sorting.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal strWelderName As String) As clsDtmWelderName

        Dim dtmDatatable As clsDtmWelderName
        Try

            ' Here the sort text is checked before the SQL is even built, so an invalid sort fails
            ' ahead of any other work.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName] " & _
                                     "WHERE [WelderName] = @WelderName"
            ' Example: strOrderBy "[SortOrder] ASC" appends ORDER BY [SortOrder] ASC after the
            ' WHERE test.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    cmmSQL.Parameters.AddWithValue("@WelderName", strWelderName)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtmDatatable = New clsDtmWelderName
                        dadAdaptor.Fill(dtmDatatable)
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtmDatatable

    End Function

    ''' <summary>
    ''' Loads the whole table into a new clsDsmWelderName, with no filter and no sort.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        ' The name mWelderName tells Fill which DataTable in the set receives the
                        ' rows; every DataSet function here uses that same name, so their results
                        ' share one table name and column list.
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

    ''' <summary>
    ''' Returns the whole table with an optional checked ORDER BY; Nothing or blank text gives the
    ''' same result as GetDataSet().
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            ' Same rule as the other sort methods: column names with ASC or DESC only.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            ' The sort text has already passed the check above, so it can be appended as written.
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

    ''' <summary>
    ''' Serves as the DataSet counterpart of GetDataTable with parameters: equality tests are joined
    ''' with AND, and all rows come back when none are given. A call with no arguments resolves to
    ''' the parameterless GetDataSet instead, because Visual Basic prefers an overload that needs no
    ''' ParamArray expansion; both run the same SQL.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        ' Rows go into the mWelderName table of the new set, as in the
                        ' parameterless GetDataSet.
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

    ''' <summary>
    ''' Adds the checked sort to the equality filter and returns the result as a DataSet; the ORDER
    ''' BY is placed after the WHERE text. A call with only the sort text resolves to the
    ''' one-argument GetDataSetSort, which runs the same SQL.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            ' Example: "SortOrder; DELETE" fails the pattern at the semicolon and is thrown before
            ' the connection below is opened.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

    ''' <summary>
    ''' Serves as the DataSet counterpart of GetDataTableLike: String values are tested with LIKE
    ''' using caller-supplied wildcards, and all other values with equality.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                ' Mixed parameters work together: @WelderName "B%" and @SortOrder 2 give
                ' [WelderName] LIKE @WelderName AND [SortOrder] = @SortOrder.
                If TypeOf spmParameter.Value Is String Then
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] LIKE " & spmParameter.ParameterName)
                Else
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
                End If
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

    ''' <summary>
    ''' Combines LIKE filtering with the checked sort and returns the result as a DataSet.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDsmWelderName

        Dim dtsDataset As clsDsmWelderName
        Try

            Dim lstConditions As New List(Of String)
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] " & _
                                     "FROM [mWelderName]"

            ' If there are any conditions, add them to the SQL Statement here
            For Each spmParameter As System.Data.SqlClient.SqlParameter In aspParams
                If Not spmParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spmParameter.ParameterName)
                If TypeOf spmParameter.Value Is String Then
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] LIKE " & spmParameter.ParameterName)
                Else
                    lstConditions.Add("[" & spmParameter.ParameterName.Trim("@"c) & "] = " & spmParameter.ParameterName)
                End If
            Next

            ' Add the Where clause onto the SQL Statement only if there are conditions
            If lstConditions.Count > 0 Then
                strSQL &= " WHERE " & Join(lstConditions.ToArray, " AND ")
            End If

            ' Each item in the list may be a plain or bracketed name, optionally joined by dots,
            ' and ASC or DESC match in any letter case, so "dbo.mWelderName.SortOrder desc,
            ' [WelderName]" is accepted.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using cnnConnect As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                cnnConnect.Open()
                Using cmmSQL As New SqlClient.SqlCommand(strSQL, cnnConnect)

                    ' Add the parameters onto the Command
                    cmmSQL.Parameters.AddRange(aspParams)

                    Using dadAdaptor As New SqlClient.SqlDataAdapter(cmmSQL)
                        dtsDataset = New clsDsmWelderName
                        dadAdaptor.Fill(dtsDataset, "mWelderName")
                    End Using

                End Using
                cnnConnect.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The error is wrapped with the GetDataSet prefix and keeps the original as
            ' InnerException, matching the other DataSet functions.
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
        Return dtsDataset

    End Function

End Class

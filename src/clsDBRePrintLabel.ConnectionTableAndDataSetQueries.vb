Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


''' <summary>Provides data access for the table "RePrintLabel".</summary>
Partial Friend NotInheritable Class clsDBRePrintLabel
    ''' <summary>Checks that an ORDER BY list holds only column names, commas, dots, brackets and spaces.</summary>
    ''' <param name="strOrderBy">The list of fields to order by.</param>
    ''' <returns>The unchanged list of fields.</returns>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Nothing skips the pattern test and is returned as is. Any other value may hold only column
        ' names with an optional ASC or DESC, separated by commas. So "[PipeNumber] DESC,
        ' CreatedDate" passes, while text with a quote, semicolon, hyphen or parenthesis is
        ' rejected. The test looks only at the form, so a name that is not a column still passes
        ' and fails only when the server runs the command.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
            ' Every caller runs this inside its own Try block. This exception therefore reaches
            ' their callers as the InnerException of an ApplicationException, not as an
            ' ArgumentException.
            Throw New ArgumentException("Invalid ORDER BY list: " & strOrderBy)
        End If
        ' The text comes back without quoting or bracketing, so it is spliced into the command
        ' exactly as given.
        Return strOrderBy
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDtRePrintLabel"/> instance with the data.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>An instance of <see cref="clsDtRePrintLabel"/> that contains the records retrieved from the database table. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. If a parameter is a string then the LIKE operator is used instead of equal to (=). The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRePrintLabel
        ' Each parameter name does two jobs. With its '@' it is the placeholder, and with the '@'
        ' trimmed it becomes the bracketed column name, so every name must match a column of
        ' RePrintLabel. Example: "@PipeNumber" holding "P12%" and "@LocationID" holding a Guid
        ' give "WHERE [PipeNumber] LIKE @PipeNumber AND [LocationID] = @LocationID". With no
        ' parameters there is no WHERE clause and every row is returned. The parameters go into
        ' this command's collection and are never removed. A SqlParameter can belong to only one
        ' collection, so the same instances cannot be passed to a second call. The caller owns the
        ' connection: Fill opens a closed one and closes it again, and leaves an open one open.
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the handler below catches it and rethrows
                    ' it wrapped in a second ApplicationException. Nothing has been sent to the
                    ' server at this point.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' Only a String value takes LIKE. A Guid, number, date or DBNull value takes "=",
                ' and "= NULL" matches no rows while ANSI_NULLS is on.
                If TypeOf (oParam.Value) Is String Then
                    ' LIKE adds no wildcards of its own. "Sm%" matches every value starting with
                    ' Sm, "Smith" matches only Smith, and any % or _ inside the value acts as a
                    ' wildcard. Trim strips '@' from both ends of the name.
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] LIKE " + oParam.ParameterName + "")
                Else
                    ' Example: "@LocationID" holding a Guid gives "[LocationID] = @LocationID".
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
                End If
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy every parameter, and
                ' each extra parameter can only narrow the result.
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a DataTable
                    Dim dtRePrintLabel As New clsDtRePrintLabel()
                    ' Fill the DataTable with the data from the database table
                    adpTable.Fill(dtRePrintLabel)
                    ' Return the DataTable
                    Return dtRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' This handler comes before the general one, so a thread abort keeps its own type
            ' instead of being wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDtRePrintLabel"/> instance with the data.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>An instance of <see cref="clsDtRePrintLabel"/> that contains the records retrieved from the database table. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. If a parameter is a string then the LIKE operator is used instead of equal to (=). The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtRePrintLabel
        ' This builds the same filter as GetDataTableLike, then appends strOrderBy after it.
        ' strOrderBy is a column list without the words ORDER BY. A bad parameter name and a
        ' rejected order list both surface as ApplicationException; for the order list the
        ' ArgumentException from CheckOrderBy is the InnerException.
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is caught below and wrapped again, like every other failure in this
                    ' method.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' A String value gets LIKE and any other value gets "=", as in GetDataTableLike.
                If TypeOf (oParam.Value) Is String Then
                    ' Wildcards must already be in the value, for example "P12%".
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] LIKE " + oParam.ParameterName + "")
                Else
                    ' Non-string values, including DBNull, are compared with "=".
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
                End If
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' ORDER BY has to follow WHERE in the statement, so the order list is appended
                ' only after the filter is finished. Example: strOrderBy "CreatedDate DESC" gives
                ' "... WHERE [PipeNumber] LIKE @PipeNumber ORDER BY CreatedDate DESC".
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' add ORDER BY Statement
            strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a DataTable
                    Dim dtRePrintLabel As New clsDtRePrintLabel()
                    ' Fill the DataTable with the data from the database table
                    adpTable.Fill(dtRePrintLabel)
                    ' Return the DataTable
                    Return dtRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a record from the "RePrintLabel" table as a DataTable.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the record.</param>
    ''' <param name="guidRePrintLabelID">A Guid containing the value for the record to be retrieved.</param>
    ''' <returns>An instance of <see cref="clsDtRePrintLabel"/> that contains the record retrieved from the database table. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve the record with the specified value in the column "RePrintLabelID" from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property and the SqlParameter is assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidRePrintLabelID As Guid) As clsDtRePrintLabel
        ' An unknown id is not an error. Fill then returns an empty table, so callers test the row
        ' count before reading a row. AddWithValue infers the uniqueidentifier type from the Guid.
        Try
            ' Store the command text that will be used to retrieve the record from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a DataTable
                    Dim dtRePrintLabel As New clsDtRePrintLabel()
                    ' Fill the DataTable with the data from the database table
                    adpTable.Fill(dtRePrintLabel)
                    ' Return the DataTable
                    Return dtRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDtRePrintLabel"/> instance with the data.</summary>
    ''' <param name="strOrderBy"> a list fields that you would like to order by...</param>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="guidRePrintLabelID">A Guid containing the value for the record to be retrieved.</param>
    ''' <remarks>the_order_by parameter should not include the ORDER BY statement</remarks>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRePrintLabelID As Guid) As clsDtRePrintLabel
        ' CheckOrderBy runs while the command text is built, still inside the Try. A rejected list
        ' therefore comes back as ApplicationException before any command exists. An unknown id
        ' returns an empty table.
        Try
            ' Store the command text that will be used to retrieve the record from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID ORDER BY " & CheckOrderBy(strOrderBy)
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a DataTable
                    Dim dtRePrintLabel As New clsDtRePrintLabel()
                    ' Fill the DataTable with the data from the database table
                    adpTable.Fill(dtRePrintLabel)
                    ' Return the DataTable
                    Return dtRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets all the records from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <returns>A clsDsRePrintLabel containing all data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataSet from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve all the records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property, the command object and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsRePrintLabel
        ' There is no filter, so every row of the table is loaded into memory in one call. The
        ' rows land in the data set table named "RePrintLabel", which callers read through
        ' Tables("RePrintLabel"). The caller owns the connection, and Fill restores it to the open
        ' or closed state it was in.
        Try
            ' Store the command text that will be used to retrieve the records from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets all the records from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="strOrderBy">the order by n db with coma separated</param>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <returns>A clsDsRePrintLabel containing all data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataSet from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve all the records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property, the command object and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsRePrintLabel
        ' This returns every row, sorted by strOrderBy, in the table named "RePrintLabel". A list
        ' rejected by CheckOrderBy arrives as the InnerException of an ApplicationException.
        Try
            ' Store the command text that will be used to retrieve the records from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] ORDER BY " & CheckOrderBy(strOrderBy)
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        ' Unlike the Like variants, every parameter is compared with "=", strings included. A % or
        ' _ in a value is matched literally here, and "= NULL" for a DBNull value matches no rows
        ' while ANSI_NULLS is on. Each name minus its '@' must be a column of RePrintLabel, and
        ' the parameter instances stay in this command's collection, so they cannot be reused in
        ' another call.
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is caught below and rethrown wrapped in a second ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' Example: "@PipeNumber" gives "[PipeNumber] = @PipeNumber", whatever the value's
                ' type.
                sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' All conditions must hold, because they are joined with AND. With no parameters
                ' every row is returned.
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="strOrderBy">the order by n db with coma separated</param>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        ' This is the exact-match filter of GetDataSet with strOrderBy appended after the WHERE
        ' clause. The parameter instances cannot be reused in another call, and the rows land in
        ' the table named "RePrintLabel".
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is caught below and rethrown wrapped in a second ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' Strings are compared with "=" here, not LIKE.
                sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' The filter must be complete before the ORDER BY text is appended, because ORDER
                ' BY has to come last.
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' add ORDER BY Statement
            strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. If a parameter is a string then the LIKE operator is used instead of equal to (=). The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        ' A String value is matched with LIKE and every other value with "=". The rows land in the
        ' table named "RePrintLabel". Example: "@OperatorName" holding "Sm%" returns rows whose
        ' operator name starts with Sm. A value without % or _ matches only itself. The parameter
        ' instances stay in this command's collection and cannot be passed to a second call.
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is caught below and rethrown wrapped in a second ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' Only the runtime type of Value decides between LIKE and "=", not the SqlDbType
                ' set on the parameter.
                If TypeOf (oParam.Value) Is String Then
                    ' Trim removes '@' from both ends, so "@PipeNumber" becomes "[PipeNumber]".
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] LIKE " + oParam.ParameterName + "")
                Else
                    ' DBNull goes here, and "= NULL" matches no rows while ANSI_NULLS is on.
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
                End If
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy every parameter.
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets data from the table "RePrintLabel" and fills a new <see cref="clsDsRePrintLabel"/> instance with the data.</summary>
    ''' <param name="strOrderBy">A string containing list of field combined with comma separated</param>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the data.</param>
    ''' <param name="aspParams">An array of SqlParameters by which to filter the data to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataTable from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve records from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The parameters to filter by are combined with the " AND " (logical AND) operator. The resulting WHERE clause is assigned to the SqlCommand's CommandText property and the SqlParameters are assigned to the SqlCommand's Parameters collection. If a parameter is a string then the LIKE operator is used instead of equal to (=). The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRePrintLabel
        ' This is the LIKE filter of GetDataSetLike with strOrderBy appended last. A rejected
        ' order list or a name without '@' both end up as ApplicationException. With no parameters
        ' every row is returned, sorted.
        Try
            ' Create a Generic List to store the WHERE clause
            Dim sqlWhereParams As New List(Of String)()
            ' Store the command text that will be used to retrieve the data from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            ' Loop thorugh the SqlParameters and create the command text
            For Each oParam As SqlParameter In aspParams
                ' Check that the parameter name has been set
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is caught below and rethrown wrapped in a second ApplicationException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If
                ' Only a String value switches the condition to LIKE.
                If TypeOf (oParam.Value) Is String Then
                    ' Wildcards come from the value itself; none are added here.
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] LIKE " + oParam.ParameterName + "")
                Else
                    ' Guid, number, date and DBNull values are compared with "=".
                    sqlWhereParams.Add("[" + oParam.ParameterName.Trim("@"c) + "] = " + oParam.ParameterName)
                End If
            Next
            ' Add the WHERE statement to the SELECT statement
            If sqlWhereParams.Count > 0 Then
                ' ORDER BY must follow WHERE, so the order list is appended only after this.
                strSQL += " WHERE " + Join(sqlWhereParams.ToArray(), " AND ")
            End If
            ' add ORDER BY Statement
            strSQL += " ORDER BY " + CheckOrderBy(strOrderBy)
            ' Create a SqlCommand and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddRange(aspParams)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a record from the "RePrintLabel" table as a clsDsRePrintLabel.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the record.</param>
    ''' <param name="guidRePrintLabelID">A Guid containing the value for the record to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataSet from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve the record with the specified value in the column "RePrintLabelID" from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property and the SqlParameter is assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidRePrintLabelID As Guid) As clsDsRePrintLabel
        ' This matches a single id. An unknown id gives an empty table named "RePrintLabel" rather
        ' than an exception, so callers check the row count before reading a row.
        Try
            ' Store the command text that will be used to retrieve the record from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a record from the "RePrintLabel" table as a DataSet.</summary>
    ''' <param name="guidRePrintLabelID">A Guid containing the value for the record to be retrieved.</param>
    ''' <param name="strOrderBy">A string containing the order by statement separated with comma</param>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the record.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataSet from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve the record with the specified value in the column "RePrintLabelID" from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property and the SqlParameter is assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidRePrintLabelID As Guid) As clsDsRePrintLabel
        ' CheckOrderBy runs while the text is built, still inside the Try, so a rejected list
        ' surfaces as ApplicationException. An unknown id gives an empty table named
        ' "RePrintLabel".
        Try
            ' Store the command text that will be used to retrieve the record from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID ORDER BY " & CheckOrderBy(strOrderBy)
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetDataSet: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Gets a record from the "RePrintLabel" table as a clsDsRePrintLabel.</summary>
    ''' <param name="scConnection">The SqlConnection to be used to retrieve the record.</param>
    ''' <param name="guidRePrintLabelID">A Guid containing the value for the record to be retrieved.</param>
    ''' <returns>A clsDsRePrintLabel containing the selected data from the database table filled into a DataTable named "RePrintLabel". This DataSet is not strongly typed. The DataTable does not have a primary key set.</returns>
    ''' <exception cref="System.ApplicationException">Thrown if an error occurs creating the DataSet from the database.</exception>
    ''' <remarks>Uses a SqlCommand and SqlDataAdapter to retrieve the record with the specified value in the column "RePrintLabelID" from the database table "RePrintLabel". The command text created will include the columns and the order of the columns defined in the database schema. The resulting SELECT statement is assigned to the SqlCommand's CommandText property and the SqlParameter is assigned to the SqlCommand's Parameters collection. The command object, parameters and data are filled into the DataTable with the Fill method of the SqlDataAdapter.</remarks>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidRePrintLabelID As Guid) As clsDsRePrintLabel
        ' This runs the same query as GetDataSet by id and returns the same shape. An unknown id
        ' yields an empty "RePrintLabel" table, not an exception, so callers must check the count
        ' before reading the first row. The caller owns the connection.
        Try
            ' Store the command text that will be used to retrieve the record from the table
            Dim strSQL As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"
            ' Create a SqlCommand object and pass it the SQL and connection
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Add the SqlParameters to the SqlCommand SqlParameters collection
                cmdSelect.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                ' Create SqlDataAdaptor and pass it the SqlCommand
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    ' Create a clsDsRePrintLabel
                    Dim dsRePrintLabel As New clsDsRePrintLabel()
                    ' Fill the clsDsRePrintLabel with the data from the database table
                    adpTable.Fill(dsRePrintLabel, "RePrintLabel")
                    ' Return the clsDsRePrintLabel
                    Return dsRePrintLabel
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' An abort keeps its type rather than being wrapped.
            Throw
        Catch ex As Exception
            ' Throw an application exception
            Throw New ApplicationException("clsDBRePrintLabel.GetRecord: Error retrieving data from table ""RePrintLabel"": " & ex.Message, ex)
        End Try
    End Function

End Class

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBmWelderName

#Region " Standard Data Methods "

#Region " Get Record "

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method pulls values from the Database, and loads them 
    '''     into the provided dataset.  This overload takes a list of 
    '''     search parameters to narrow the results and supports 
    '''     "Like" searches.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDsmWelderName"/> object filled with the 
    '''		records that satisfy the provided criteria.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetRecordLike( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDsmWelderName

        ' No SqlTransaction is given to the command, so this overload suits only a connection with
        ' no pending local transaction; otherwise SqlCommand throws InvalidOperationException when
        ' it runs. A SqlParameter can belong to only one parameter collection, so objects already
        ' added to another command make AddRange throw. Fill opens a closed connection and closes
        ' it again, but leaves an open one open.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' The column name is taken from the parameter name with the '@' trimmed from
                    ' both ends, so "@SortOrder" becomes "[SortOrder] = @SortOrder". The name must
                    ' therefore be a real column of mWelderName. This throw sits inside the Try,
                    ' so the catch below wraps it a second time.
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                ' Only values whose runtime type is String get LIKE. Numbers, dates, Nothing and
                ' DBNull.Value all fall to the equality branch, and under SQL Server's default
                ' ANSI_NULLS setting "= NULL" matches no row. For LIKE, the wildcards come from
                ' the value itself: "Sm%" finds every name starting with "Sm", and a "%" or "_"
                ' inside a stored name also acts as a wildcard.
                If TypeOf spParam.Value Is String Then

                    ' Do a like search for sting values
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    '  add the parameter to the parameters collection
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                ' Clauses are joined with AND in the order the parameters were passed. Two
                ' parameters give " WHERE [WelderName] LIKE @WelderName AND [SortOrder] =
                ' @SortOrder". With no parameters there is no WHERE clause and every row is read.
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new ds instance.
                    GetRecordLike = New clsDsmWelderName()

                    '  Fill the dataset
                    sdaAdapter.Fill(GetRecordLike, "mWelderName")

                End Using

            End Using


        Catch ex0 As System.Threading.ThreadAbortException

            ' The abort is rethrown unchanged so the general catch below does not turn it into an
            ' ApplicationException. This catch must stay above Catch ex As Exception, which would
            ' otherwise take it first.
            Throw

        Catch ex As Exception

            ' Every other failure is wrapped here, including the parameter-name check above. The
            ' original exception is kept as InnerException and its message is appended to this
            ' one.
            Throw New ApplicationException( _
              "clsDBmWelderName.GetRecord: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " Get DataRow "

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method will return the first DataRow found within the 
    '''     table.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <returns>A <see cref="clsDrmWelderName"/> record from the table.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
      ) As clsDrmWelderName

        '  Create a new record; assume we don't find one
        GetDataRow = Nothing

        ' There is no ORDER BY, so SQL Server does not guarantee which row comes first; "first" is
        ' whichever row the server returns. All rows are read into the table before one is picked.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    Using dtmWelderName As New clsDtmWelderName()

                        '  Fill the data table
                        sdaAdapter.Fill(dtmWelderName)

                        If dtmWelderName.Rows.Count > 0 Then
                            ' GetDataRow stays Nothing when the table is empty, so callers must
                            ' test for Nothing. The returned row still belongs to the table
                            ' created above.
                            GetDataRow = CType(dtmWelderName.Rows(0), clsDrmWelderName)
                        End If

                    End Using

                End Using

            End Using

        Catch ex0 As System.Threading.ThreadAbortException

            ' Same rule as the other abort catches: rethrow unwrapped, and keep this catch ahead
            ' of the general one.
            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataRow: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method will return the first DataRow found within the 
    '''     table based on the WHERE criteria set by the aspParams parameter.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDrmWelderName"/> record from the table.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDrmWelderName

        '  Create a new record; assume we don't find one
        GetDataRow = Nothing

        ' Unlike the Like overloads, string values are compared with = here. A value such as "Sm%"
        ' only matches a name holding exactly those characters.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' The column name comes from the parameter name, so a name without its '@'
                    ' cannot be matched to a column and is rejected before any SQL runs.
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                ' Do a IS search for the values
                alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                ' The same AND join as in GetRecordLike; with no parameters every row is read and
                ' the first one is returned.
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    Using dtmWelderName As New clsDtmWelderName()

                        '  Fill the data table
                        sdaAdapter.Fill(dtmWelderName)

                        If dtmWelderName.Rows.Count > 0 Then
                            GetDataRow = CType(dtmWelderName.Rows(0), clsDrmWelderName)
                        End If

                    End Using

                End Using

            End Using

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataRow: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method will return the first DataRow found within the 
    '''     table based on the WHERE criteria set by the aspParams parameter.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDrmWelderName"/> record from the table.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    ''' <remarks>This overload provides a way to return a single record 
    ''' by providing search parameters that support "Like" searches and
    ''' ha a wild card built into the .Value of the SqlParameter</remarks>
    Public Overloads Shared Function _
      GetDataRowLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDrmWelderName

        '  Create a new record; assume we don't find one
        GetDataRowLike = Nothing

        ' Works like GetRecordLike, but runs inside stTransaction and returns only one row.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                ' String values use LIKE and all other values use =, the same rule as in
                ' GetRecordLike.
                If TypeOf spParam.Value Is String Then

                    ' Do a like search for sting values
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    '  add the parameter to the parameters collection
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    Using dtmWelderName As New clsDtmWelderName()

                        '  Fill the data table
                        sdaAdapter.Fill(dtmWelderName)

                        ' With several matching rows, which one comes back is not defined, because
                        ' the query has no ORDER BY. When nothing matches, GetDataRowLike stays
                        ' Nothing.
                        If dtmWelderName.Rows.Count > 0 Then
                            GetDataRowLike = CType(dtmWelderName.Rows(0), clsDrmWelderName)
                        End If

                    End Using

                End Using

            End Using

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataRow: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method will return the first DataRow found within the 
    '''     table for the given welder name.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="strWelderName">The unique identifier used to select the desired
    '''		<see cref="clsDrmWelderName">record</see>.</param>
    ''' <returns>A <see cref="clsDrmWelderName"/> record from the table.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataRow( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal strWelderName As String _
      ) As clsDrmWelderName

        '  Create a new record; assume we don't find one
        GetDataRow = Nothing

        ' AddWithValue infers nvarchar from the String value. A Nothing strWelderName leaves the
        ' parameter without a value, SQL Server rejects the query as missing @WelderName, and that
        ' error reaches the caller as ApplicationException.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                " WHERE [WelderName] = @WelderName"

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameter to the sql command object
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    Using dtmWelderName As New clsDtmWelderName()

                        '  Fill the data table
                        sdaAdapter.Fill(dtmWelderName)

                        If dtmWelderName.Rows.Count > 0 Then
                            ' Nothing is returned when no row has this name.
                            GetDataRow = CType(dtmWelderName.Rows(0), clsDrmWelderName)
                        End If

                    End Using

                End Using

            End Using

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataRow: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " Get Table "

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' On success this always returns a table, which is empty rather than Nothing when no rows
        ' exist. On failure no table is returned and an ApplicationException is thrown.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records in Sorted order.
    ''' </summary>
    ''' <param name="strOrderBy">The string to use to sort the the data in the 
    '''     data table.</param>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' CheckOrderBy runs while the SQL text is built, before the command exists. A rejected
        ' sort expression therefore never reaches the server.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' Every value, strings included, is compared with =; GetDataTableLike is the overload that
        ' applies LIKE to strings. With no parameters this returns the whole table.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' The check runs before the command is built, so a bad name fails before
                    ' anything is sent to the server.
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                '  add the parameter to the parameters collection
                alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records in Sorted order.
    ''' </summary>
    ''' <param name="strOrderBy">The string to use to sort the the data in the 
    '''     data table.</param>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' Equality filter plus a checked sort expression; string values are not treated as
        ' patterns here.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                '  add the parameter to the parameters collection
                alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended only after the WHERE join, because SQL Server requires WHERE
            ' before ORDER BY. Moving this line above the join would produce invalid SQL whenever
            ' parameters are given.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    ''' <remarks>This overload provides a way to return a Table by providing 
    ''' search parameters taht provide "like" functionality and use .Value
    ''' as the seach parameter which can contain a wildcard specifier.</remarks>
    Public Overloads Shared Function _
      GetDataTableLike( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' Works like GetRecordLike, but fills a typed table inside stTransaction instead of a data
        ' set.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                ' String values become LIKE patterns; Nothing, DBNull.Value and non-string values
                ' use =.
                If TypeOf spParam.Value Is String Then

                    ' Do a like search for sting values
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    '  add the parameter to the parameters collection
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                ' Clauses are ANDed, so every parameter must match; with no parameters every row
                ' is returned.
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records.
    ''' </summary>
    ''' <param name="strOrderBy">The string to use to sort the the data in the 
    '''     data table.</param>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="aspParams">A variable-length parameter list 
    '''		containing the <see cref="SqlParameter">SqlParameters</see> 
    '''		that should be used to search for the record(s) that should be 
    '''		loaded.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    ''' <remarks>This overload provides a way to return a Table by providing 
    ''' search parameters taht provide "like" functionality and use .Value
    ''' as the seach parameter which can contain a wildcard specifier.</remarks>
    Public Overloads Shared Function _
      GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' Combines the LIKE filter with a checked sort expression; the filter and ORDER BY are
        ' built in that order.
        Try

            '  Create a collection to hold the where criteria
            Dim alistrWhere As New List(Of String)

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]"

            '  Loop through the parameters provided
            For Each spParam As SqlParameter In aspParams

                '  Make sure that the developer is doing his job
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. " & _
                      "Parameter: " & spParam.ParameterName)
                End If

                ' Only String values become patterns; for example, "%son" matches any name ending
                ' in "son".
                If TypeOf spParam.Value Is String Then

                    ' Do a like search for sting values
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    '  add the parameter to the parameters collection
                    alistrWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            '  Check to see if any parameters were found
            If (alistrWhere.Count > 0) Then
                strSQL &= " WHERE " & Join(alistrWhere.ToArray, " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so this append stays after the join above.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameters to the sql command object
                scCommand.Parameters.AddRange(aspParams)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records for the given welder name.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="strWelderName">The unique identifier used to select the desired
    '''		<see cref="clsDrmWelderName">record</see>.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTable( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal strWelderName As String _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' The parameter name @WelderName must match the name in the SQL text above, or SQL Server
        ' reports the parameter as missing.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                " WHERE [WelderName] = @WelderName"

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameter to the sql command object
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     This method returns a data table that contains all of the 
    '''     records for the given welder name in Sorted order.
    ''' </summary>
    ''' <param name="strOrderBy">The string to use to sort the the data in the 
    '''     data table.</param>
    ''' <param name="scConnection">The SqlConnection to use to communicate 
    '''		with the sql server.</param>
    ''' <param name="stTransaction">The SqlTransaction.</param>
    ''' <param name="strWelderName">The unique identifier used to select the desired
    '''		<see cref="clsDrmWelderName">record</see>.</param>
    ''' <returns>A <see cref="clsDtmWelderName"/> filled with records from 
    ''' the database.</returns>
    ''' <exception cref="ApplicationException">Thrown if any errors occur
    '''		Connecting to or extracting data from the database.</exception>
    Public Overloads Shared Function _
      GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal strWelderName As String _
      ) As clsDtmWelderName

        '  Create the datatable for the table
        Dim dtmWelderName As clsDtmWelderName

        ' The filter fixes WelderName, so among the matching rows only SortOrder can change their
        ' order.
        Try

            '  Create a string to hold the sql.
            Dim strSQL As String = _
              "SELECT [WelderName], [SortOrder] FROM [mWelderName]" & _
                " WHERE [WelderName] = @WelderName"
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            '  Create a new SqlCommand object.
            Using scCommand As New SqlCommand _
              (strSQL, scConnection, stTransaction)

                '  Add the parameter to the sql command object
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)

                '  Create a new SqlDataAdapter to Run the Sql Command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    '  Create a new DataTable instance.
                    dtmWelderName = New clsDtmWelderName()

                    '  Fill the data table
                    sdaAdapter.Fill(dtmWelderName)

                End Using

            End Using

            '  Return the table
            Return dtmWelderName

        Catch ex0 As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException( _
              "clsDBmWelderName.GetDataTable: Error retrieving data from table " & _
              """mWelderName"": " & ex.Message, ex)

        End Try

    End Function

    '''-------------------------------------------------------------------
    ''' <summary>
    '''     Makes sure that a sort expression holds only column names,
    '''     sort directions and separators.
    ''' </summary>
    ''' <param name="strOrderBy">The sort expression to check.</param>
    ''' <returns>The unchanged sort expression.</returns>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' A Nothing expression skips the pattern check and is handed back as it is.
        If strOrderBy Is Nothing Then Return strOrderBy

        ' The sort expression is pasted into the SQL text, because ORDER BY cannot take a column
        ' name through a SqlParameter. This pattern is the only check on it. It admits a list of
        ' column names with ASC or DESC. For example, "[SortOrder] DESC, WelderName" passes,
        ' while any quote, semicolon, dash, parenthesis or other word makes it fail.
        If Not Regex.IsMatch(strOrderBy, "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$") Then
            ' Every caller reaches this from inside its own Try. The rejection therefore comes
            ' back wrapped in a second ApplicationException whose message starts
            ' "clsDBmWelderName.GetDataTable: Error retrieving data", with this exception kept as
            ' its InnerException.
            Throw New ApplicationException( _
              "Invalid sort expression: " & strOrderBy)
        End If

        ' The expression is returned unchanged, neither rewritten nor quoted. Any column name that
        ' needs brackets must already be bracketed by the caller.
        Return strOrderBy

    End Function

#End Region

#End Region

End Class

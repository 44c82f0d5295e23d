Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPileReStrike

#Region " GetDataRow() Overloads "

    ''' <summary>
    '''   Get a single row from table "PileReStrike" as type <see cref="clsDrPileReStrike" />.</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDrPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks>
    '''   If multiple rows are found, only the first row is returned.</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrPileReStrike

        ' Initialize.
        Dim drPileReStrike As clsDrPileReStrike = Nothing

        ' Any failure in here, including the row cast, leaves as an ApplicationException with the
        ' original as InnerException.
        Try

            ' Create a Transact-SQL SELECT statement. Include ALL columns.
            Const strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                     "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                     "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                     "[PileReStrike]"

            ' Populate a datatable object.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Fill opens the connection if it is closed and closes it again afterwards. An
                ' already open connection is left open, so callers may pass either state.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The table is disposed on leaving this block, while the row taken from it is
                    ' returned.
                    Using dtPileReStrike As New clsDtPileReStrike
                        daAdapter.Fill(dtPileReStrike)

                        ' If the datatable row was found, set the DataRow to the reference
                        ' variable that will be returned.
                        If (dtPileReStrike.Rows.Count > 0) Then
                            ' Without an ORDER BY the server fixes no row order, so which row
                            ' comes first is undefined when the table holds several. The cast
                            ' holds only if clsDtPileReStrike creates rows of type
                            ' clsDrPileReStrike. Otherwise the InvalidCastException is wrapped
                            ' below.
                            drPileReStrike = CType(dtPileReStrike.Rows(0), clsDrPileReStrike)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Caught ahead of the general handler so that a thread abort is rethrown as itself
            ' instead of being reported as a data error.
            Throw
        Catch ex As Exception
            ' The message keeps the method name and the provider's text, and the inner exception
            ' keeps the original stack.
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

        ' Return the function return value.
        Return drPileReStrike

    End Function ' GetDataRow()

    ''' <summary>
    '''   Get a single row from table "PileReStrike" as type <see cref="clsDrPileReStrike" />.</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDrPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks>
    '''   If multiple rows are found, only the first row is returned.</remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDrPileReStrike

        ' Initialize.
        Dim drPileReStrike As clsDrPileReStrike = Nothing

        Try

            ' Each parameter becomes one condition whose column is the parameter name with "@"
            ' trimmed from both ends, so names must match column names. For example, @Zone and
            ' @IsActive give "WHERE [Zone] = @Zone AND [IsActive] = @IsActive". An empty aspParams
            ' leaves no WHERE, and the whole table is read. A Nothing entry fails in the loop and
            ' comes out as the wrapped ApplicationException.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' Append the column name and parameter in the WHERE clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                   "] = " & spParam.ParameterName)

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Populate a datatable object.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                ' The SqlParameter objects are attached as given. ADO.NET lets a parameter belong
                ' to only one parameter collection, so callers need fresh instances for each call.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The table's lifetime ends with this block.
                    Using dtPileReStrike As New clsDtPileReStrike
                        ' A closed connection is opened and closed again by Fill.
                        daAdapter.Fill(dtPileReStrike)

                        ' If the datatable row was found, set the DataRow to the reference
                        ' variable that will be returned.
                        If (dtPileReStrike.Rows.Count > 0) Then
                            ' With several matches, the returned row is whichever one the server
                            ' sends first, since no order is requested. No match leaves Nothing.
                            drPileReStrike = CType(dtPileReStrike.Rows(0), clsDrPileReStrike)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw
        Catch ex As Exception
            ' Invalid parameter names, bad column names and server errors all arrive here.
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

        ' Return the function return value.
        Return drPileReStrike

    End Function ' GetDataRow()

    ''' <summary>
    '''   Get a single row from table "PileReStrike" as type <see cref="clsDrPileReStrike" />.</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDrPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks>
    '''   If multiple rows are found, only the first row is returned.</remarks>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDrPileReStrike

        ' Initialize.
        Dim drPileReStrike As clsDrPileReStrike = Nothing

        Try

            ' Unlike GetDataRow, string values are matched with LIKE and all others with "=",
            ' joined by AND. With no parameters, every row is read.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' If the value being searched is a string, include a LIKE clause in the WHERE
                ' command. Otherwise, append a equality test.
                If (TypeOf (spParam.Value) Is String) Then
                    ' The caller supplies any wildcards in the value. "Sm%" on @OperatorName
                    ' matches names starting with "Sm", while a value with no % or _ acts as an
                    ' exact match. Any % _ [ characters in the value are read as pattern
                    ' characters, not literals.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] LIKE " & spParam.ParameterName)
                Else
                    ' Nothing and DBNull are not String, so they take this branch. Under the
                    ' default ANSI_NULLS setting, "= NULL" matches no row.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] = " & spParam.ParameterName)
                End If

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Populate a datatable object.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                ' The parameters are attached to this command as passed, so the same instances
                ' cannot be reused in another call.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileReStrike As New clsDtPileReStrike
                        ' Fill leaves an already open connection open.
                        daAdapter.Fill(dtPileReStrike)

                        ' If the datatable row was found, set the DataRow to the reference
                        ' variable that will be returned.
                        If (dtPileReStrike.Rows.Count > 0) Then
                            ' When several rows match the pattern, no order decides which one
                            ' comes back.
                            drPileReStrike = CType(dtPileReStrike.Rows(0), clsDrPileReStrike)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The prefix names GetDataRow even though this is GetDataRowLike.
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

        ' Return the function return value.
        Return drPileReStrike

    End Function ' GetDataRowLike()


    ''' <summary>
    ''' Gets the row whose PileReStrikeID equals guidPileReStrikeID, or Nothing if there is none.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal guidPileReStrikeID As Guid) As clsDrPileReStrike

        ' Initialize.
        Dim drPileReStrike As clsDrPileReStrike = Nothing

        Try

            ' Create a parameterized Transact-SQL SELECT statement.
            Const strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                     "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                     "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                     "[PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

            ' Populate a datatable object.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the single parameter to the parameterized Transact-SQL statement.
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)

                ' Fill opens and closes the connection itself when it is passed in closed.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtPileReStrike As New clsDtPileReStrike
                        daAdapter.Fill(dtPileReStrike)

                        ' If the datatable row was found, set the DataRow to the reference
                        ' variable that will be returned.
                        If (dtPileReStrike.Rows.Count > 0) Then
                            ' PileReStrikeID is the filter, so at most the rows sharing that ID
                            ' are read. No match returns Nothing.
                            drPileReStrike = CType(dtPileReStrike.Rows(0), clsDrPileReStrike)
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataRow: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

        ' Return the function return value.
        Return drPileReStrike

    End Function ' GetDataRow()

#End Region ' GetDataRow() Overloads

#Region " GetDataTable() Overloads "

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks>
    '''   Because no WHERE clause is used in the query, be cautious when using this routine.
    '''   If the table is large, a "runaway query" may result.</remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtPileReStrike

        ' No rows gives an empty table, not Nothing. A failure throws instead of returning.
        Try

            ' Create a Transact-SQL SELECT statement. Include ALL columns.
            Const strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                     "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                     "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                     "[PileReStrike]"

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' This table is deliberately not in a Using block, because it is handed to the
                    ' caller, who then owns it.
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    ' Returning inside the Using blocks still disposes the adapter and command.
                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTable()

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="strOrderBy">
    '''   A <see cref="String" /> indicating the column(s) used in the ORDER BY clause.</param>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks>
    '''   Because no WHERE clause is used in the query, be cautious when using this routine.
    '''   If the table is large, a "runaway query" may result.</remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection) As clsDtPileReStrike

        ' strOrderBy goes through ValidateOrderBy before being spliced into the SQL text, because
        ' a column list cannot be passed as a parameter. It must name at least one column. Nothing
        ' or empty passes unchanged, the bare ORDER BY then fails on the server, and the error
        ' comes out wrapped.
        Try

            ' Create a Transact-SQL SELECT statement with the "Order By" clause specified
            ' in the parameter passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike] ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The prefix says GetDataTable, but the thrown exception comes from GetDataTableSort.
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTableSort()

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike

        Try

            ' Conditions are built from the parameter names as in GetDataRow, using "=" only.
            ' String values containing % or _ are matched literally.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' Append the column name and parameter in the WHERE clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                   "] = " & spParam.ParameterName)

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                ' The passed parameters now belong to this command's collection.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The caller owns the returned table. No match gives an empty table.
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTable()

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="strOrderBy">
    '''   A <see cref="String" /> indicating the column(s) used in the ORDER BY clause.</param>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike

        Try

            ' The WHERE conditions are built first, because T-SQL requires WHERE ahead of ORDER
            ' BY.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' Append the column name and parameter in the WHERE clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                   "] = " & spParam.ParameterName)

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Add the "Order By" clause.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                ' ORDER BY was appended after WHERE, so the sort applies only to the filtered
                ' rows.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' Not disposed here, since the caller receives it.
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTableSort()

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike

        Try

            ' Strings get LIKE and other values get "=", one condition per parameter, joined by
            ' AND.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' If the value being searched is a string, include a LIKE clause in the WHERE
                ' command. Otherwise, append a equality test.
                If (TypeOf (spParam.Value) Is String) Then
                    ' The value carries its own wildcards, so "B%" on @Zone finds every zone
                    ' starting with "B". A value without wildcards behaves as an exact match.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including Nothing and DBNull, are compared with "=", and
                    ' a NULL comparison matches no row.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] = " & spParam.ParameterName)
                End If

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The table goes to the caller and is empty when nothing matches.
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message prefix names GetDataTable although this is GetDataTableLike.
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTableLike()

    ''' <summary>
    '''   Get a <see cref="clsDtPileReStrike" /> object containing rows from table "PileReStrike".</summary>
    ''' <param name="strOrderBy">
    '''   A <see cref="String" /> indicating the column(s) used in the ORDER BY clause.</param>
    ''' <param name="scConnection">
    '''   A <see cref="SqlConnection" /> object providing the connection to the database.</param>
    ''' <param name="aspParams">
    '''   A variable-length parameter list containing <see cref="SqlParameter" /> objects for each column
    '''   in the WHERE clause.</param>
    ''' <returns>
    '''   If successful, a populated <see cref="clsDtPileReStrike" /> object; 
    '''   otherwise, a null reference (Nothing in Visual Basic).</returns>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDtPileReStrike

        Try

            ' The WHERE conditions are built first, then ORDER BY is appended, as T-SQL clause
            ' order requires.
            Dim lstWhereClause As New List(Of String)

            ' Create the default Transact-SQL SELECT statement. We'll append the parameters
            ' after it's established that parameters were passed. Include ALL columns.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike]"

            ' If parameters were passed, add the WHERE command in the Transact-SQL statement.
            ' Populate the List array using the parameter list that was passed. If no parameters
            ' were passed, this code block will be skipped.
            For Each spParam In aspParams

                ' Make sure the parameter begins with a leading "@".
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   spParam.ParameterName)

                ' If the value being searched is a string, include a LIKE clause in the WHERE
                ' command. Otherwise, append a equality test.
                If (TypeOf (spParam.Value) Is String) Then
                    ' Strings are matched with LIKE using the wildcards in the value, as in
                    ' GetDataTableLike.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] LIKE " & spParam.ParameterName)
                Else
                    ' Every other value, including DBNull, is tested for equality.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & _
                                       "] = " & spParam.ParameterName)
                End If

            Next ' For Each spParam In aspParams

            ' If the List array has values, then append the contents of the array as the
            ' WHERE clause to the Transact-SQL SELECT statement.
            If (lstWhereClause.Count > 0) Then _
                strSQL &= " WHERE " & _
                          Join(lstWhereClause.ToArray, " AND ")

            ' Add the "Order By" clause.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Using the database Connection parameter passed in, populate the datatable.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameter list that was passed.
                scCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlDataAdapter(scCommand)
                    ' The caller owns the result.
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures from ValidateOrderBy are wrapped here as well.
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTableLikeSort()


    ''' <summary>
    ''' Gets the rows whose PileReStrikeID equals guidPileReStrikeID as a table. No match gives an
    ''' empty table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal guidPileReStrikeID As Guid) As clsDtPileReStrike

        Try

            ' Create a parameterized Transact-SQL SELECT statement.
            Const strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                     "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                     "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                     "[PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID"

            ' Use the database Connection parameter passed in along with the requried parameter.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers SqlDbType.UniqueIdentifier from the Guid value.
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTable()


    ''' <summary>
    ''' Gets the rows whose PileReStrikeID equals guidPileReStrikeID, sorted by strOrderBy.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal guidPileReStrikeID As Guid) As clsDtPileReStrike

        ' strOrderBy is checked by ValidateOrderBy and must name at least one column. The ID
        ' itself is passed as a parameter.
        Try

            ' Create a parameterized Transact-SQL SELECT statement with the ORDER BY clause specified
            ' in the parameter passed.
            Dim strSQL As String = "SELECT [PileReStrikeID], [PileNumber], [LocationID], [RigPlantNumber], " & _
                                   "[HammerDrop], [TotalDropCount], [ReStrikeMovement], [OperatorName], " & _
                                   "[OperationDate], [CreatedDate], [ModifiedDate], [Zone], [IsActive] FROM " & _
                                   "[PileReStrike] WHERE [PileReStrikeID] = @PileReStrikeID ORDER BY " & _
                                   ValidateOrderBy(strOrderBy)

            ' Use the database Connection parameter passed in along with the requried parameter.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The Guid is sent typed as UniqueIdentifier, inferred by AddWithValue.
                scCommand.Parameters.AddWithValue("@PileReStrikeID", guidPileReStrikeID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dtPileReStrike As New clsDtPileReStrike
                    daAdapter.Fill(dtPileReStrike)

                    Return dtPileReStrike

                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileReStrike.GetDataTable: " & _
                                           "Error retrieving data from table ""PileReStrike"": " & _
                                           ex.Message, _
                                           ex)
        End Try

    End Function ' GetDataTableSort()

    ''' <summary>
    '''   Make sure an ORDER BY clause holds only column names, each with an optional sort direction.</summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

        ' Nothing or an empty string is returned as given, without being checked.
        If String.IsNullOrEmpty(strOrderBy) Then Return strOrderBy

        ' Splitting on commas checks each sort key on its own. A trailing comma, as in "Zone,",
        ' leaves an empty item that fails the pattern.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Each item must be one word or one bracketed word, optionally followed by ASC or DESC
            ' in any case. "[Zone] DESC, PileNumber" passes. "PileNumber + 1" and "[Pile Number]"
            ' fail, because spaces inside a name and operators are not word characters.
            If Not Regex.IsMatch(strItem, "^\s*(\[\w+\]|\w+)(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then _
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        Next ' For Each strItem

        ' The input is returned unchanged, not rebuilt, so its spacing and case reach the SQL text
        ' as written.
        Return strOrderBy

    End Function ' ValidateOrderBy()

#End Region ' GetDataTable() Overloads

End Class

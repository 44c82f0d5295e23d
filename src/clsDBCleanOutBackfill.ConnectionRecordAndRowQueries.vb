' Builds and runs SELECT queries against the CleanOutBackfill table through SqlClient, returning
' the matching rows as a typed DataSet, a typed DataTable or a single typed row. Column names
' coming from callers, either as parameter names or as sort expressions, are checked against the
' fixed list in astrColumnNames and rewritten as the list's own bracketed spelling before they
' reach the SQL text, while filter values travel only as SqlParameters. Methods that take a
' SqlTransaction enlist their command in it; the others build a command with no transaction, which
' SqlClient rejects while the connection has a pending local transaction. The connection is never
' opened or closed here; SqlDataAdapter.Fill opens a closed one for the call and closes it again.
' Every failure except a thread abort reaches the caller as an ApplicationException that keeps the
' original as InnerException.
Partial Friend NotInheritable Class clsDBCleanOutBackfill

    ''' <summary>
    ''' Holds every column that a caller may name in a filter parameter or a sort expression; it
    ''' lists the same 14 columns, in the same order, as each SELECT list below. A column added to
    ''' the SELECT lists must also be added here, or filtering and sorting on it will be rejected as
    ''' an unknown column.
    ''' </summary>
    Private Shared ReadOnly astrColumnNames() As String = { _
        "CleanOutBackfillID", _
        "PileNumber", _
        "LocationID", _
        "SpecifiedLength", _
        "ActualLength", _
        "ProcessDate", _
        "DrillRigNo", _
        "Spoil", _
        "OperatorName", _
        "CreatedDate", _
        "ModifiedDate", _
        "PlugDepthBefore", _
        "PlugDepthAfter", _
        "Comment"}

    ''' <summary>
    ''' Maps a caller-supplied column name to its canonical bracketed form, or throws. The input is
    ''' trimmed, one surrounding pair of square brackets is removed, and the rest is compared
    ''' case-insensitively with the known names; the returned text uses the array's spelling, not
    ''' the caller's. Example: " [pileNUMBER] " becomes "[PileNumber]", while "Pile Number" or
    ''' "PileNumber; x" throws. A Nothing argument fails in Trim with a NullReferenceException,
    ''' which the query methods wrap like any other error.
    ''' </summary>
    Private Shared Function ColumnName(ByVal strName As String) As String
        Dim strColumn As String = strName.Trim()
        ' The length test matters for the single character "[", which both starts and ends with a
        ' bracket; without it Substring(1, -1) would throw ArgumentOutOfRangeException instead of
        ' the unknown-column error below.
        If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
            strColumn = strColumn.Substring(1, strColumn.Length - 2)
        End If
        ' Linear scan over the 14 names; since they differ from each other, at most one can match.
        For Each strKnown As String In astrColumnNames
            If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                Return "[" & strKnown & "]"
            End If
        Next
        ' Reached for an empty name, a name with inner spaces or doubled brackets, or any column
        ' not in the list, so no unlisted text is ever put into the SQL.
        Throw New ApplicationException("Unknown column: " & strName)
    End Function

    Private Shared Function ParameterColumn(ByVal scParam As SqlClient.SqlParameter) As String
        ' Trim("@"c) removes every leading and trailing "@", so the comparison on the next line is
        ' what confirms there was exactly one, and only at the front.
        Dim strColumn As String = scParam.ParameterName.Trim("@"c)
        ' Rejects names such as "@@Spoil" or "@Spoil@", whose stripped form "Spoil" no longer
        ' rebuilds the original, and bracketed names such as "@[Spoil]", which ColumnName would
        ' otherwise accept. A name of just "@" passes this test but fails in ColumnName as an
        ' empty column.
        If scParam.ParameterName <> "@" & strColumn OrElse strColumn.StartsWith("[") Then
            Throw New ApplicationException("Unknown column. Parameter: " & scParam.ParameterName)
        End If
        Return ColumnName(strColumn)
    End Function

    ''' <summary>
    ''' Turns a comma-separated sort expression into an ORDER BY list that uses only known columns
    ''' and the keywords ASC or DESC. Each item must be one column name, optionally followed by a
    ''' direction in any letter case; the column goes through ColumnName and the direction is
    ''' upper-cased. Example: "pilenumber desc, [ProcessDate]" becomes "[PileNumber] DESC,
    ''' [ProcessDate]".
    ''' </summary>
    Private Shared Function KnownColumnOrderByClause(ByVal strOrderBy As String) As String
        Dim lstItems As New Generic.List(Of String)
        For Each strItem As String In strOrderBy.Split(","c)
            ' Passing an empty separator array makes String.Split break on white space, and
            ' RemoveEmptyEntries drops runs of spaces, so "PileNumber   DESC" gives two parts.
            Dim astrParts() As String = strItem.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
            ' An empty or blank expression, a trailing comma as in "PileNumber," or a doubled
            ' comma gives an item with zero parts, and "PileNumber DESC NULLS" gives three; all of
            ' these are rejected. An empty string therefore never yields an empty ORDER BY, so
            ' callers must always name at least one column.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strEntry As String = ColumnName(astrParts(0))
            If astrParts.Length = 2 Then
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                strEntry &= " " & strDirection
            End If
            lstItems.Add(strEntry)
        Next
        ' VB's Join glues the items back together with a comma and a space; items keep their input
        ' order, which sets the sort priority.
        Return Join(lstItems.ToArray, ", ")
    End Function

#Region " GetDataSet "

    ''' <summary>
    ''' Filtered, sorted query. String parameter values are compared with LIKE, so the caller
    ''' supplies any % or _ wildcards; other values use "=". All conditions are ANDed, and with no
    ''' parameters every row is returned. The sort expression is mandatory (see KnownColumnOrderByClause).
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlClient.SqlConnection, _
                                              ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsCleanOutBackfill
        Try
            Dim strWhere As New Generic.List(Of String)
            Dim strSQL As String
            Dim scParam As SqlClient.SqlParameter

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            ' Each parameter becomes exactly one condition; its name appears in the SQL text and
            ' the same object is then attached to the command, so names and parameters always
            ' match.
            For Each scParam In aspParams
                ' Checked before ParameterColumn so that a name without "@" gets this specific
                ' message rather than an unknown-column error.
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If

                ' The choice follows the runtime type of Value, not the parameter's DbType: a
                ' String value, even one with no wildcards, gets LIKE, while a Guid, number or
                ' date gets "=". A DBNull value also takes the "=" branch, which under SQL
                ' Server's default ANSI_NULLS behavior matches no row.
                If TypeOf scParam.Value Is String Then
                    strWhere.Add(ParameterColumn(scParam) & " LIKE " & scParam.ParameterName)
                Else
                    strWhere.Add(ParameterColumn(scParam) & " = " & scParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' Example: parameters @PileNumber = "P1%" and @LocationID = a Guid produce " WHERE
                ' [PileNumber] LIKE @PileNumber AND [LocationID] = @LocationID".
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' KnownColumnOrderByClause runs inside the Try, so a bad sort expression reaches the caller as
            ' the wrapped ApplicationException below.
            strSQL &= " ORDER BY " & KnownColumnOrderByClause(strOrderBy)

            ' The command has no transaction, so this method cannot be used on a connection that
            ' is inside an open SqlTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached as they are, not copied, so their
                ' values, types and sizes are what the server receives.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    ' Rows land in the typed DataSet's "CleanOutBackfill" table; a query that
                    ' matches nothing returns a DataSet whose table is empty rather than Nothing.
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            ' The inner exception keeps the SqlException or validation error for callers that need
            ' the details; only its Message is copied into the new text.
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Loads the row whose key equals the given Guid into a new typed DataSet; with no match the
    ''' table is empty. The key goes in as a parameter, so no column-name checks are needed.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]" & _
                   " WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the parameter type from the Guid argument, which maps to
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Same key lookup as GetDataSet, with a caller-supplied sort order that must pass
    ''' KnownColumnOrderByClause.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill
        Try
            Dim strSQL As String

            ' KnownColumnOrderByClause runs while this string is built, inside the Try, so an
            ' invalid sort expression is wrapped like a database error and no command is created.
            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]" & _
                   " WHERE [CleanOutBackfillID] = @CleanOutBackfillID" & _
                   " ORDER BY " & KnownColumnOrderByClause(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataSet: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

#End Region

#Region " GetRecord "

    ''' <summary>
    ''' Key lookup identical in SQL and result to GetDataSet(connection, Guid); the difference shows
    ''' only in the method name inside the error message.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal guidCleanOutBackfillID As System.Guid) As clsDsCleanOutBackfill
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]" & _
                   " WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Equality-only filter: every parameter, strings included, is compared with "=", so "P1%"
    ''' matches only the literal text "P1%". With no parameters the WHERE clause is left out and the
    ''' whole table is returned.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsCleanOutBackfill
        Try
            Dim strWhere As New Generic.List(Of String)
            Dim strSQL As String
            Dim scParam As SqlClient.SqlParameter

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If

                ' Unlike the Like methods, no value-type check is made here; the comparison is
                ' always "=".
                strWhere.Add(ParameterColumn(scParam) & " = " & scParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Filter with the same LIKE-or-equals rule as GetDataSetLikeSort but without ORDER BY, so the
    ''' order of the returned rows is whatever the server produces.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, _
                                         ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDsCleanOutBackfill
        Try
            Dim strWhere As New Generic.List(Of String)
            Dim strSQL As String
            Dim scParam As SqlClient.SqlParameter

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If

                ' String values get LIKE, so the caller supplies any % or _ wildcards; other
                ' values are compared with "=".
                If TypeOf scParam.Value Is String Then
                    strWhere.Add(ParameterColumn(scParam) & " LIKE " & scParam.ParameterName)
                Else
                    strWhere.Add(ParameterColumn(scParam) & " = " & scParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsReturnDataSet As New clsDsCleanOutBackfill
                    sdaDataAdapter.Fill(dsReturnDataSet, "CleanOutBackfill")
                    Return dsReturnDataSet
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetRecord: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

#End Region

#Region " GetDataRow "

    ''' <summary>
    ''' Returns one row of the table, or Nothing when the table is empty. There is no WHERE and no
    ''' ORDER BY, so which row comes back is not fixed by this query.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) As clsDBCleanOutBackfill.clsDrCleanOutBackfill

        ' Starts as Nothing so an empty result falls through to the final Return unchanged.
        Dim drGetDataRow As clsDBCleanOutBackfill.clsDrCleanOutBackfill = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            ' The transaction argument is attached to the command, which is how this read runs
            ' inside work the caller has already started on the connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Filling a typed table makes every row a clsDrCleanOutBackfill, which is what
                    ' lets the DirectCast below succeed. The row is taken out before the table's
                    ' Using block ends, so the caller gets a row whose table has been disposed.
                    Using dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Only the first row is kept; any further rows are read and then dropped
                        ' with the table.
                        If dtDataTable.Rows.Count > 0 Then
                            drGetDataRow = DirectCast(dtDataTable.Rows(0), clsDBCleanOutBackfill.clsDrCleanOutBackfill)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try

        ' Returning after the Try keeps a single exit for both the found and not-found cases.
        Return drGetDataRow

    End Function

    ''' <summary>
    ''' Equality-filtered single-row lookup inside the caller's transaction: conditions are built as
    ''' in GetRecord and ANDed, and the first matching row is returned, or Nothing when none match.
    ''' With several matches the one returned is not determined, since there is no ORDER BY.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                    ) As clsDBCleanOutBackfill.clsDrCleanOutBackfill

        Dim drGetDataRow As clsDBCleanOutBackfill.clsDrCleanOutBackfill = Nothing

        Try
            Dim strWhere As New Generic.List(Of String)
            Dim strSQL As String
            Dim scParam As SqlClient.SqlParameter

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If

                ' Every value is compared with "=", including strings, so wildcards in a string
                ' value are matched literally.
                strWhere.Add(ParameterColumn(scParam) & " = " & scParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Rows.Count > 0 guards Rows(0); with no match the method returns Nothing
                        ' rather than throwing.
                        If dtDataTable.Rows.Count > 0 Then
                            drGetDataRow = DirectCast(dtDataTable.Rows(0), clsDBCleanOutBackfill.clsDrCleanOutBackfill)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try

        Return drGetDataRow

    End Function

    ''' <summary>
    ''' Single-row variant of GetRecordLike inside the caller's transaction: String values are
    ''' matched with LIKE, others with "=", and the first returned row or Nothing comes back.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                                        ) As clsDBCleanOutBackfill.clsDrCleanOutBackfill

        Dim drGetDataRow As clsDBCleanOutBackfill.clsDrCleanOutBackfill = Nothing

        Try
            Dim strWhere As New Generic.List(Of String)
            Dim strSQL As String
            Dim scParam As SqlClient.SqlParameter

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If

                ' A pattern such as "P1%" can match many rows; only one of them reaches the
                ' caller.
                If TypeOf scParam.Value Is String Then
                    strWhere.Add(ParameterColumn(scParam) & " LIKE " & scParam.ParameterName)
                Else
                    strWhere.Add(ParameterColumn(scParam) & " = " & scParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drGetDataRow = DirectCast(dtDataTable.Rows(0), clsDBCleanOutBackfill.clsDrCleanOutBackfill)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try

        Return drGetDataRow

    End Function

    ''' <summary>
    ''' Fetches the row with the given key inside the caller's transaction, or Nothing if the key is
    ''' not present.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal guidCleanOutBackfillID As System.Guid _
                                    ) As clsDBCleanOutBackfill.clsDrCleanOutBackfill

        Dim drGetDataRow As clsDBCleanOutBackfill.clsDrCleanOutBackfill = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]" & _
                   " WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as a parameter, so it skips the name checks used for
                ' caller-built filters.
                scCommand.Parameters.AddWithValue("@CleanOutBackfillID", guidCleanOutBackfillID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                        sdaDataAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            drGetDataRow = DirectCast(dtDataTable.Rows(0), clsDBCleanOutBackfill.clsDrCleanOutBackfill)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataRow: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try

        Return drGetDataRow

    End Function

#End Region

#Region " GetDataTable "

    ''' <summary>
    ''' Loads the whole table into a new typed DataTable in the caller's transaction, with no filter
    ''' and no guaranteed order.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction) As clsDBCleanOutBackfill.clsDtCleanOutBackfill
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' This table is not in a Using block because it is the return value; the
                    ' caller owns it and disposes of it.
                    Dim dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

    ''' <summary>
    ''' Whole-table load in the caller's transaction, ordered by a sort expression that must pass
    ''' KnownColumnOrderByClause.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction) As clsDBCleanOutBackfill.clsDtCleanOutBackfill
        Try
            Dim strSQL As String

            ' The sort expression is validated while this string is built, inside the Try, so a
            ' bad or empty expression surfaces as the wrapped GetDataTable error and no query is
            ' sent.
            strSQL = "SELECT " & _
                        "[CleanOutBackfillID], " & _
                        "[PileNumber], " & _
                        "[LocationID], " & _
                        "[SpecifiedLength], " & _
                        "[ActualLength], " & _
                        "[ProcessDate], " & _
                        "[DrillRigNo], " & _
                        "[Spoil], " & _
                        "[OperatorName], " & _
                        "[CreatedDate], " & _
                        "[ModifiedDate], " & _
                        "[PlugDepthBefore], " & _
                        "[PlugDepthAfter], " & _
                        "[Comment] " & _
                   "FROM [CleanOutBackfill]" & _
                   " ORDER BY " & KnownColumnOrderByClause(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDBCleanOutBackfill.clsDtCleanOutBackfill
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch excError As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & excError.Message, excError)
        End Try
    End Function

#End Region

End Class

Partial Friend NotInheritable Class clsDBmWeldBatch

#Region " GetDataRowLike "

    ''' <summary>
    ''' Builds a WHERE clause from the parameters. A string value is matched with LIKE, any other
    ''' value with =, and all conditions are joined with AND. Only the first row of the result is
    ''' returned, or Nothing when none match.
    ''' </summary>
    Public Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrmWeldBatch

        ' Returns the first row of table mWeldBatch as defined by the WHERE statement based on an array SqlParmeter objects
        Dim drmRow As clsDrmWeldBatch = Nothing

        Try

            ' Note the LIKE, string "like" a parameter are passed as the parameter; a non-string parameter is compared for equality

            Dim strWhereClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            ' With no parameters nothing is added here and no WHERE is written, so every row is
            ' read. There is no ORDER BY, so which row comes first is up to the server.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name without its '@' is used as the column name, so it must be a column of
                ' mWeldBatch, such as @WeldBatchID or @WeldBatchName. Trim removes '@' from both
                ' ends of the name.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    ' The value is used as the LIKE pattern, so % and _ act as wildcards.
                    ' "@WeldBatchName" = "Pile%" gives "[WeldBatchName] LIKE @WeldBatchName" and
                    ' matches every name starting with Pile. A value with no wildcards behaves
                    ' like an equality test.
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, such as a Guid for WeldBatchID, use =. A DBNull.Value
                    ' gives "= NULL", which matches no row under ANSI null rules.
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereClauses.Count > 0 Then
                ' Two parameters give, for example: WHERE [WeldBatchID] = @WeldBatchID AND
                ' [WeldBatchName] LIKE @WeldBatchName.
                strSelect &= " WHERE " & Join(strWhereClauses.ToArray, " AND ")
            End If

            ' The caller's own parameter objects are added to this command. A parameter already
            ' held by another command's collection is rejected, so callers need new parameter
            ' objects for each call.
            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    Using dtmReturn As New clsDtmWeldBatch()
                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards. A connection that is already open is left open.
                        adtSelect.Fill(dtmReturn)

                        If dtmReturn.Rows.Count > 0 Then
                            ' Any further matching rows are read and then dropped with the table.
                            drmRow = dtmReturn.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            ' Every failure except ThreadAbortException ends up here, including the missing-'@'
            ' error thrown above. The abort Catch must stay ahead of this one, or the abort would
            ' be wrapped too. The original exception is kept as InnerException.
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        ' Nothing when no row matched.
        Return drmRow

    End Function

#End Region

#Region " GetDataRow "

    ''' <summary>
    ''' Looks up one batch by its primary key. Returns Nothing when the ID is not present.
    ''' </summary>
    Public Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid) _
        As clsDrmWeldBatch

        ' Returns a single row of table mWeldBatch defined by the Primary Key in a Data Row object.

        Dim drmRow As clsDrmWeldBatch = Nothing

        Try

            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch] " & _
                "WHERE [WeldBatchID] = @WeldBatchID"

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    Using dtmReturn As New clsDtmWeldBatch()
                        adtSelect.Fill(dtmReturn)

                        If dtmReturn.Rows.Count > 0 Then
                            drmRow = dtmReturn.Rows(0)
                        End If
                    End Using
                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return drmRow

    End Function

#End Region

#Region " GetDataTable "

    ''' <summary>
    ''' Reads every row, with no filter and no defined order.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        ' dtmData is always assigned here, because any failure before Fill leaves through the
        ' Catch blocks.
        Return dtmData

    End Function

    ''' <summary>
    ''' Same as the unfiltered GetDataTable, but sorted by strOrderBy after CheckOrderBy has passed
    ''' it.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object

        Dim dtmData As clsDtmWeldBatch

        Try

            ' An invalid strOrderBy throws here, before any command is built or run.
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch] " & _
                "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

    ''' <summary>
    ''' Exact-match filter. Unlike the Like variants, string values are compared with =, so % and _
    ''' are taken literally. An empty parameter list returns every row.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object based on an array of SqlParmeter objects

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim lststrAndClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' For example, "@WeldBatchName" gives "[WeldBatchName] = @WeldBatchName". A row
                ' must satisfy every parameter.
                lststrAndClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lststrAndClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(lststrAndClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

    ''' <summary>
    ''' Exact-match filter plus sort. String values use =, not LIKE.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object based on an array of SqlParmeter objects

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim lststrAndClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                lststrAndClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lststrAndClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(lststrAndClauses.ToArray, " AND ")
            End If

            ' ORDER BY has to follow the WHERE clause, so it is appended only after the filters
            ' are joined.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

#End Region

#Region " GetDataTableLike "

    ''' <summary>
    ''' Table form of GetDataRowLike. Every matching row is returned, and an empty table rather than
    ''' Nothing when none match.
    ''' </summary>
    Public Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object based on an array of SqlParmeter objects

        ' Note the LIKE, string "like" a parameter are passed as the parameter; a non-string parameter is compared for equality

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim strWhereClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhereClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

    ''' <summary>
    ''' LIKE filter plus sort, with the same string-versus-other rule as GetDataTableLike.
    ''' </summary>
    Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDtmWeldBatch

        ' Returns all rows of mWeldBatch in a Data Table object based on an array of SqlParmeter objects

        ' Note the LIKE, string "like" a parameter are passed as the parameter; a non-string parameter is compared for equality

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim strWhereClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhereClauses.ToArray, " AND ")
            End If

            ' Appended after WHERE, as SQL requires. An empty parameter list gives all rows
            ' sorted.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

#End Region

#Region " GetDataTable: primary key "

    ''' <summary>
    ''' Returns a table holding zero or one row, because WeldBatchID is the primary key. A missing
    ''' ID gives an empty table, not Nothing.
    ''' </summary>
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid) _
        As clsDtmWeldBatch

        ' Returns a single row of table mWeldBatch as defined by the Primary Key in a Data Table object.

        Dim dtmData As clsDtmWeldBatch

        Try

            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch] " & _
                "WHERE [WeldBatchID] = @WeldBatchID"

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

    ''' <summary>
    ''' Primary-key lookup in table form with a validated ORDER BY.
    ''' </summary>
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidWeldBatchID As Guid) _
        As clsDtmWeldBatch

        ' Returns a single row of table mWeldBatch as defined by the Primary Key in a Data Table object.

        Dim dtmData As clsDtmWeldBatch

        Try

            ' The ORDER BY only matters if more than one row shares the key. It still has to pass
            ' CheckOrderBy.
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch] " & _
                "WHERE [WeldBatchID] = @WeldBatchID " & _
                "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dtmData = New clsDtmWeldBatch()
                    adtSelect.Fill(dtmData)
                End Using

            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dtmData

    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Fills the data set's mWeldBatch table with every row.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDsmWeldBatch

        ' Returns all rows of mWeldBatch embedded in a clsDsmWeldBatch Data Set object

        Dim dsmData As clsDsmWeldBatch

        Try

            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dsmData = New clsDsmWeldBatch()
                    ' The source table name maps the result onto the data set table called
                    ' mWeldBatch. Without it, Fill would use a table named Table.
                    adtSelect.Fill(dsmData, "mWeldBatch")
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dsmData

    End Function

    ''' <summary>
    ''' Data set form of GetDataTableSort. All rows are returned, sorted by the validated
    ''' strOrderBy.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDsmWeldBatch

        ' Returns all rows of mWeldBatch embedded in a clsDsmWeldBatch Data Set object

        Dim dsmData As clsDsmWeldBatch

        Try

            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch] " & _
                "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dsmData = New clsDsmWeldBatch()
                    adtSelect.Fill(dsmData, "mWeldBatch")
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dsmData

    End Function

    ''' <summary>
    ''' Data set form of the exact-match filter. String values use =, not LIKE, and parameter names
    ''' follow the same '@' rule.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDsmWeldBatch

        ' Returns all rows of mWeldBatch embedded in a clsDsmWeldBatch Data Set object based on an array of SqlParmeter objects

        Dim dsmData As clsDsmWeldBatch

        Try

            Dim lststrAndClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Each parameter adds one equality condition, and the conditions are joined with
                ' AND below.
                lststrAndClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lststrAndClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(lststrAndClauses.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dsmData = New clsDsmWeldBatch()
                    adtSelect.Fill(dsmData, "mWeldBatch")
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dsmData

    End Function

    ''' <summary>
    ''' Data set form of the exact-match filter with sorting. The ORDER BY goes after the WHERE
    ''' clause.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDsmWeldBatch

        ' Returns all rows of mWeldBatch embedded in a clsDsmWeldBatch Data Set object based on an array of SqlParmeter objects

        Dim dsmData As clsDsmWeldBatch

        Try

            Dim lststrAndClauses As New List(Of String)
            Dim strSelect As String = _
                "SELECT [WeldBatchID], [WeldBatchName] " & _
                "FROM [mWeldBatch]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                lststrAndClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lststrAndClauses.Count > 0 Then
                strSelect &= " WHERE " & Join(lststrAndClauses.ToArray, " AND ")
            End If

            ' Validated here, inside the Try, so a bad clause comes back as an
            ' ApplicationException.
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdSelect As New SqlClient.SqlCommand(strSelect, scConnection)

                ' We now have the SELECT statement, now prepare the 
                ' parameters on the Command object.
                cmdSelect.Parameters.AddRange(aspParams)

                Using adtSelect As New SqlClient.SqlDataAdapter(cmdSelect)
                    dsmData = New clsDsmWeldBatch()
                    adtSelect.Fill(dsmData, "mWeldBatch")
                End Using
            End Using

        Catch Ex As Threading.ThreadAbortException
            ' Do absolutely nothing; we see this when a report is printed
            ' and we naturally want to ignore it: it is not an exception!
            Throw
            ' This block traps for all the other exceptions
        Catch Ex As Exception

            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & Ex.Message, Ex)

        End Try

        Return dsmData

    End Function

#End Region

#Region " CheckOrderBy "

    ''' <summary>
    ''' The ORDER BY text cannot be passed as a SQL parameter, so it is spliced straight into the
    ''' query and must first pass this pattern. Each item is a name, plain or in square brackets and
    ''' optionally dotted, followed optionally by ASC or DESC. Items are separated by commas.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' Accepts a comma-separated list of column names, each optionally followed by ASC or DESC
        Dim strName As String = "(?:\[[^\]]+\]|[A-Za-z_@#][\w@#$]*)"
        ' For example "WeldBatchName DESC, [WeldBatchID]" passes. Text with a semicolon, quote,
        ' parenthesis or "--" fails. A bracketed name may not itself contain ']'.
        Dim strItem As String = "\s*" & strName & "(?:\s*\.\s*" & strName & ")*(?:\s+(?:ASC|DESC))?\s*"

        ' The Nothing test must come first, because Regex.IsMatch throws on a null input. \z
        ' anchors at the very end of the text, so a trailing newline is rejected as well. An empty
        ' string fails because at least one name is required. IgnoreCase lets asc and desc be
        ' written in lower case.
        If strOrderBy Is Nothing OrElse _
            Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^" & strItem & "(?:," & strItem & ")*\z", _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' Every caller runs this inside its Try, so this ArgumentException reaches the caller
            ' wrapped in an ApplicationException.
            Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
        End If

        ' The text is returned unchanged, surrounding spaces included.
        Return strOrderBy

    End Function

#End Region

End Class

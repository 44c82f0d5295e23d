Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmManufactoryRecord

#Region " Methods: Select (by PK) "

    ''' <summary>
    ''' Returns the record with the given ID, or Nothing when none matches. The connection and
    ''' transaction belong to the caller. A transaction passed here must belong to scConnection,
    ''' and it must be passed whenever that connection has a local transaction open, or
    ''' SqlClient refuses to run the command.
    ''' </summary>
    Public Shared Overloads Function GetDataRow _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal guidManufactureRecordID As System.Guid) _
                    As clsDrmManufactoryRecord

        ' Stays Nothing when the query returns no rows; that is the not-found result, not an
        ' error.
        Dim drmRow As clsDrmManufactoryRecord = Nothing
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter
        Dim dtmDataTable As clsDtmManufactoryRecord

        ' Every failure inside reaches the caller as an ApplicationException with the original
        ' as InnerException. This covers SqlClient errors, BuildOrderBy errors and rejected
        ' parameters, so callers cannot catch SqlException directly. ThreadAbortException is
        ' rethrown unwrapped so an abort is not reported as a data error.
        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add Parameters to SQL Command.
                scdSelect.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                ' Create the SqlDataAdapter object using the SqlCommand object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    Try
                        ' Fill opens a closed connection for the call and closes it again, but
                        ' leaves an open connection open. The connection must already be open
                        ' when a transaction is passed.
                        sdaSelect.Fill(dtmDataTable)

                        ' Return the only row from the DataTable.
                        If dtmDataTable.Rows.Count > 0 Then
                            ' Only the first row is taken, and the query has no ORDER BY to
                            ' decide which row that is. The row is read before the Finally
                            ' below disposes its table.
                            drmRow = dtmDataTable.Rows(0)
                        End If
                    Finally
                        If dtmDataTable IsNot Nothing Then
                            ' Housekeeping
                            CType(dtmDataTable, IDisposable).Dispose()
                        End If
                    End Try
                Finally
                    ' Disposal runs from the inside out: table, then adapter, then command.
                    ' Each variable is assigned before its Try begins, so these checks do not
                    ' find Nothing. The connection and transaction are never disposed here and
                    ' stay with the caller.
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try


        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        ' Return results.
        Return drmRow
    End Function
#End Region

#Region " Methods: Select "

    ''' <summary>
    ''' Reads every row of mManufactoryRecord into memory with no filter. No order is requested,
    ''' so row order is whatever the server returns.
    ''' </summary>
    Public Shared Function GetDataTable _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction) _
                As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Create the SqlDataAdapter object using the SqlCommand object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    ' Columns are matched by name. A column renamed in the SELECT would be
                    ' added as an extra column rather than fill the typed one.
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' Same as the unfiltered GetDataTable but sorted. strOrderBy is required: Nothing, an
    ''' empty string or an unlisted column makes the call fail with an ApplicationException
    ''' rather than return unsorted rows.
    ''' </summary>
    Public Shared Function GetDataTableSort _
        (ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction) _
                    As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord] " & _
                "ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    ' Rows are added in the order the server returns them, so the table keeps
                    ' the ORDER BY sequence.
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' Filters by equality, one column per parameter, all joined with AND. With no parameters
    ''' every row is returned. Passing Nothing as the array itself fails in the loop and is
    ''' reported as an ApplicationException.
    ''' </summary>
    Public Shared Function GetDataTable _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter()) _
                    As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    ' This exception is caught by the Catch below and wrapped again, so the
                    ' caller receives an ApplicationException whose message ends with this
                    ' one. The "@" is needed because the same string serves both as the SQL
                    ' placeholder and, trimmed, as the column name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    ' The parameter name doubles as the column name. Trim removes every '@' at
                    ' both ends, and the rest is bracketed. Example: a parameter "@ConnoteNo"
                    ' gives "[ConnoteNo] = @ConnoteNo", so the name must spell a column of
                    ' mManufactoryRecord exactly.
                    astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                ' Example: parameters "@ConnoteNo" and "@MDRReference" give " WHERE
                ' [ConnoteNo] = @ConnoteNo AND [MDRReference] = @MDRReference". Every
                ' condition must hold; there is no OR form.
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            ' The caller's SqlParameter objects are attached to this command's collection and
            ' are not removed when the command is disposed. A SqlParameter can belong to only
            ' one collection, so pass new parameter objects to each call rather than reusing
            ' them.
            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' Same filter as the unsorted overload, with BuildOrderBy's output appended after it.
    ''' </summary>
    Public Shared Function GetDataTableSort _
        (ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams As SqlParameter()) _
                        As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                ' The WHERE clause must come before the ORDER BY appended next, as SQL
                ' requires. Any further clause belongs between the two.
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Add the Order By clause.
            strSelect &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)
                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' Like the parameter form of GetDataTable, except string-valued parameters become LIKE
    ''' patterns. Conditions are still joined with AND, and an empty array returns every row.
    ''' </summary>
    Public Shared Function GetDataTableLike _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal ParamArray aspParams As SqlParameter()) _
                    As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    ' Only a String value turns the condition into LIKE. Any other value,
                    ' including Nothing or DBNull.Value, keeps "=". The caller supplies the
                    ' wildcards: a value of "AB%" gives "[ConnoteNo] LIKE @ConnoteNo" and
                    ' matches every ConnoteNo starting with AB. A value with no % or _ behaves
                    ' much like an exact match. Any %, _ or [ already in the search value also
                    ' acts as a wildcard.
                    If TypeOf sprmParam.Value Is String Then
                        astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] LIKE " & sprmParam.ParameterName)
                    Else
                        ' A DBNull.Value here produces "= @Name", which matches no rows under
                        ' the default ANSI_NULLS setting. Rows with a NULL in that column
                        ' cannot be selected this way.
                        astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                    End If
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' The LIKE filter combined with BuildOrderBy, under the same rules as GetDataTableLike and
    ''' GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort _
        (ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams As SqlParameter()) _
                        As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    If TypeOf sprmParam.Value Is String Then
                        astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] LIKE " & sprmParam.ParameterName)
                    Else
                        astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                    End If
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Add the Order By clause.
            strSelect &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function


    ''' <summary>
    ''' Returns a table rather than a row. It is empty when no record has this ID, so callers
    ''' test Rows.Count instead of testing for Nothing.
    ''' </summary>
    Public Shared Function GetDataTable _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
                ByVal guidManufactureRecordID As System.Guid) _
                    As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID"

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add Parameters to SQL Command.
                scdSelect.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                ' Create SqlDataAdapter and DataTable objects.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' The sort only orders the rows that carry this ID. strOrderBy is still required and
    ''' validated.
    ''' </summary>
    Public Shared Function GetDataTableSort _
        (ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal guidManufactureRecordID As System.Guid) _
                        As clsDtmManufactoryRecord

        Dim dtmDataTable As clsDtmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord] " & _
                "WHERE [ManufactureRecordID] = @ManufactureRecordID " & _
                "ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add Parameters to SQL Command.
                scdSelect.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)

                ' Create SqlDataAdapter and DataTable objects.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataTable object using the SqlDataAdapter.Fill method.
                    dtmDataTable = New clsDtmManufactoryRecord()
                    sdaSelect.Fill(dtmDataTable)
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataTable: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtmDataTable
    End Function

    ''' <summary>
    ''' Fills a dataset instead of a standalone table, with every row of mManufactoryRecord and
    ''' no order.
    ''' </summary>
    Public Shared Overloads Function GetDataSet _
        (ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction) _
                As clsDsmManufactoryRecord

        Dim dtsDataSet As clsDsmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Create the SqlDataAdapter object using the SqlCommand object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataSet object using the SqlDataAdapter.Fill method.
                    dtsDataSet = New clsDsmManufactoryRecord()
                    ' The source table name decides where the rows land. With no table
                    ' mappings, the dataset table of this name is filled. A name the dataset
                    ' lacks would add a new untyped table instead, so keep it in step with the
                    ' typed dataset.
                    sdaSelect.Fill(dtsDataSet, "mManufactoryRecord")
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtsDataSet
    End Function

    Public Shared Overloads Function GetDataSetSort _
        (ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction) _
                    As clsDsmManufactoryRecord

        Dim dtsDataSet As clsDsmManufactoryRecord
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord] " & _
                "ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Create the SqlDataAdapter object using the SqlCommand object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataSet object using the SqlDataAdapter.Fill method.
                    dtsDataSet = New clsDsmManufactoryRecord()
                    sdaSelect.Fill(dtsDataSet, "mManufactoryRecord")
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtsDataSet
    End Function

    ''' <summary>
    ''' The same equality filter as the parameter form of GetDataTable, filling the dataset
    ''' table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet _
        (ByVal scConnection As SqlClient.SqlConnection, _
                ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams As SqlParameter()) _
                        As clsDsmManufactoryRecord

        Dim dtsDataSet As clsDsmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataSet object using the SqlDataAdapter.Fill method.
                    dtsDataSet = New clsDsmManufactoryRecord()
                    sdaSelect.Fill(dtsDataSet, "mManufactoryRecord")
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtsDataSet
    End Function

    ''' <summary>
    ''' The filtered dataset form with the sort appended; strOrderBy follows the rules of
    ''' BuildOrderBy.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort _
        (ByVal strOrderBy As String, _
                ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                        ByVal ParamArray aspParams As SqlParameter()) _
                            As clsDsmManufactoryRecord

        Dim dtsDataSet As clsDsmManufactoryRecord
        Dim astrConditions As List(Of String)
        Dim strSelect As String
        Dim scdSelect As SqlClient.SqlCommand
        Dim sdaSelect As SqlClient.SqlDataAdapter


        Try
            ' Create a conditions array, allowing for more 
            ' conditions to be added
            ' automatically if parameters are added. Also 
            ' allows for all of our conditions to be simply 
            ' joined together with " AND ".
            astrConditions = New List(Of String)

            ' Create the SQL string.
            strSelect = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] " & _
                "FROM [mManufactoryRecord]"

            ' Add conditions for each parameter that was passed in
            ' to this method.
            For Each sprmParam As SqlParameter In aspParams
                If Not sprmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sprmParam.ParameterName)
                Else
                    astrConditions.Add("[" & sprmParam.ParameterName.Trim("@"c) & "] = " & sprmParam.ParameterName)
                End If
            Next sprmParam

            ' If we have any parameters in our array, then add the where 
            ' clause onto the select statement. Alternatively, if no
            ' parameters were supplied in the aspParams array, then all
            ' rows are returned - so long as you don't add an empty where
            ' clause to your SQL statement!
            If astrConditions.Count > 0 Then
                strSelect &= " WHERE " & Join(astrConditions.ToArray(), " AND ")
            End If

            ' Add the Order By clause.
            strSelect &= " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the SqlCommand object.
            scdSelect = New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

            Try
                ' Add the parameters to the command object.
                scdSelect.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter object using the SqlCommand objectand the SqlConnection object.
                sdaSelect = New SqlClient.SqlDataAdapter(scdSelect)

                Try
                    ' Create the DataSet object using the SqlDataAdapter.Fill method.
                    dtsDataSet = New clsDsmManufactoryRecord()
                    sdaSelect.Fill(dtsDataSet, "mManufactoryRecord")
                Finally
                    If sdaSelect IsNot Nothing Then
                        ' Housekeeping
                        CType(sdaSelect, IDisposable).Dispose()
                    End If
                End Try
            Finally
                If scdSelect IsNot Nothing Then
                    ' Housekeeping
                    CType(scdSelect, IDisposable).Dispose()
                End If
            End Try
        Catch ex As Threading.ThreadAbortException
            ' Do not log this - it always occurs when we terminate the thread.
            Throw
        Catch ex As Exception
            ' Defensively, THROW an exception.
            Throw New ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try


        ' Return results.
        Return dtsDataSet
    End Function

    ''' <summary>
    ''' The only columns a caller may sort by. They are the three columns every SELECT here
    ''' returns. A column added to those statements can be sorted on only once it is listed here
    ''' too.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns As String() = {"ManufactureRecordID", "ConnoteNo", "MDRReference"}

    ''' <summary>
    ''' Turns the caller's sort text into an ORDER BY list built only from names in
    ''' astrSortColumns and the words ASC or DESC. The result is pasted straight into the SQL
    ''' text rather than passed as a parameter. Anything else raises ArgumentException, which
    ''' the calling method wraps in an ApplicationException. Example: "connoteno desc,
    ''' [MDRReference]" becomes "[ConnoteNo] DESC, [MDRReference]".
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim astrTerms As New List(Of String)

        ' A missing sort string is an error, not a request for no order. The Sort methods have
        ' no unsorted fallback.
        If strOrderBy Is Nothing Then
            Throw New ArgumentNullException("strOrderBy")
        End If

        ' Each comma-separated term is checked on its own, so an empty term fails. An empty
        ' string, a trailing comma as in "ConnoteNo," or a doubled comma all raise "Invalid
        ' ORDER BY clause". A comma inside brackets also splits the term.
        For Each strTerm As String In strOrderBy.Split(","c)
            Dim astrParts As String() = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column followed by a direction, so a term
            ' with three tokens is rejected. Splitting on tabs and line breaks as well as
            ' spaces, with empty entries dropped, lets a term span several spaces or lines.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' Brackets are stripped only when something lies between them, so "[ConnoteNo]"
            ' and "ConnoteNo" match the same entry. "[]" is left as it is and fails the
            ' lookup. A bracketed name containing a space was already split into two tokens
            ' and does not match.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            Dim strMatch As String = Nothing
            For Each strKnown As String In astrSortColumns
                ' The lookup ignores case, but the SQL gets strMatch from the list, not the
                ' caller's spelling, so "CONNOTENO" is emitted as "[ConnoteNo]". A column
                ' named twice is not rejected here.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then
                    strMatch = strKnown
                    Exit For
                End If
            Next strKnown
            If strMatch Is Nothing Then
                Throw New ArgumentException("Invalid ORDER BY column: " & astrParts(0))
            End If

            Dim strDirection As String = String.Empty
            If astrParts.Length = 2 Then
                ' The direction is also compared without regard to case and is emitted in
                ' upper case. With no direction the term carries no keyword, and SQL's default
                ' ascending order applies.
                strDirection = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid ORDER BY direction: " & astrParts(1))
                End If
                strDirection = " " & strDirection
            End If

            astrTerms.Add("[" & strMatch & "]" & strDirection)
        Next strTerm

        ' Terms keep the caller's order, so the first term is the primary sort key.
        Return Join(astrTerms.ToArray(), ", ")
    End Function

#End Region

End Class

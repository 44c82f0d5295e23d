' Shared data-access routines for the RePrintLabel table: updates of one row by its key, and reads
' that return either the first matching row or a whole typed table. Updates either bind all six
' non-key columns, mapping Nothing strings and empty nullables to DBNull, or build their SET list
' from caller-supplied parameters whose names without the '@' are used as column names. Update
' routines run on the caller's connection, which must already be open, and the overloads that take
' an SqlTransaction enlist the command in it. Read routines each open and dispose their own
' connection from g_strConnectionString. Each routine rethrows ThreadAbortException unchanged and
' wraps every other failure in an ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRePrintLabel

#Region " Table Update Methods "

    ' ***********************************************************************************
    ' Routine:  Update
    ' 
    ' Description:  This method updates a record in the table.
    ' 
    ' Parameters:   scConnection - A valid SqlConnection object
    '               guidRePrintLabelID - A value to be used for the [RePrintLabelID] column
    '               strPipeNumber - A value to be used for the [PipeNumber] column
    '               guidLocationID - A value to be used for the [LocationID] column
    '               strOperatorName - A value to be used for the [OperatorName] column
    '               blnErrorPrinting - A value to be used for the [ErrorPrinting] column
    '               dtCreatedDate - A value to be used for the [CreatedDate] column
    '               dtModifiedDate - A value to be used for the [ModifiedDate] column
    ' ***********************************************************************************
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal guidRePrintLabelID As Guid, _
                                       ByVal strPipeNumber As String, _
                                       ByVal guidLocationID As Nullable(Of Guid), _
                                       ByVal strOperatorName As String, _
                                       ByVal blnErrorPrinting As Nullable(Of Boolean), _
                                       ByVal dtCreatedDate As Nullable(Of Date), _
                                       ByVal dtModifiedDate As Nullable(Of Date))
        Try
            ' The SET list writes every non-key column, so a Nothing argument clears that column
            ' to NULL rather than leaving it as it was; to change only some columns, use the
            ' ParamArray overload.
            Dim strUpdate As String = "UPDATE [RePrintLabel] " & _
             "SET [PipeNumber] = @PipeNumber, " & _
              "[LocationID] = @LocationID, " & _
              "[OperatorName] = @OperatorName, " & _
              "[ErrorPrinting] = @ErrorPrinting, " & _
              "[CreatedDate] = @CreatedDate, " & _
              "[ModifiedDate] = @ModifiedDate " & _
             "WHERE [RePrintLabelID] = @RePrintLabelID"

            ' No transaction is attached, and this routine neither opens nor closes scConnection,
            ' so the caller controls its lifetime and must open it first.
            Using com As New SqlCommand(strUpdate, scConnection)
                com.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                ' Only Nothing becomes NULL; any other string, including an empty one, is sent as
                ' text, with the parameter size inferred from the value because none is given.
                If strPipeNumber Is Nothing Then
                    com.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    com.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                ' An empty Nullable is sent as DBNull; otherwise assigning the Nullable boxes its
                ' underlying Guid, so the provider receives a plain Guid.
                If Not guidLocationID.HasValue Then
                    com.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    com.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    com.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    com.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                ' The same Nullable-to-DBNull rule applies to the bit and date columns below, so a
                ' caller cannot leave one of them unchanged through this overload.
                If Not blnErrorPrinting.HasValue Then
                    com.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = DBNull.Value
                Else
                    com.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
                End If

                If Not dtCreatedDate.HasValue Then
                    com.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    com.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not dtModifiedDate.HasValue Then
                    com.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    com.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' The affected-row count is discarded, so a key that matches no row completes
                ' without any error or indication.
                com.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it propagates unwrapped and is not
            ' turned into the ApplicationException below.
            Throw
        Catch exp As System.Exception
            ' The wrapper prefixes the routine and table name and keeps the original exception as
            ' InnerException, so callers can still inspect SqlException details.
            Throw New System.ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Sub

    ' ***********************************************************************************
    ' Routine:  Update
    ' 
    ' Description:  This method updates a record in the table.
    ' 
    ' Parameters:   scConnection - A valid SqlConnection object
    '               guidRePrintLabelID - A value to be used for the [RePrintLabelID] column
    '               aspParams - An array of SqlParameter objects to be include in the update statement
    ' ***********************************************************************************
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal guidRePrintLabelID As Guid, _
                                       ByVal ParamArray aspParams() As SqlParameter)
        ' Collects one "[Column] = @Column" fragment per supplied parameter for the SET clause.
        Dim strParams As New List(Of String)

        Try
            ' Each parameter name doubles as the column name: "@OperatorName" yields
            ' "[OperatorName] = @OperatorName". TrimStart removes every leading '@', so "@@X"
            ' would yield "[X] = @@X".
            For Each spCur As SqlParameter In aspParams
                ' This ApplicationException is caught by the general Catch below and wrapped
                ' again, so callers see it as the InnerException of the Update error.
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                Else
                    strParams.Add("[" & spCur.ParameterName.TrimStart("@"c) & "] = " & spCur.ParameterName)
                End If
            Next

            ' With no parameters, "SET" is followed directly by " WHERE", which the server
            ' rejects; that failure arrives as the wrapped exception below.
            Dim strUpdate As String = "UPDATE [RePrintLabel] " & _
             "SET " & String.Join(", ", strParams.ToArray()) & _
             " WHERE [RePrintLabelID] = @RePrintLabelID"

            Using com As New SqlCommand(strUpdate, scConnection)
                ' The key is bound first and the supplied parameters after it; a supplied
                ' parameter also named @RePrintLabelID would appear in the SET list and give the
                ' command two parameters with that name.
                com.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID
                ' AddRange attaches the caller's SqlParameter objects themselves rather than
                ' copies, and a SqlParameter may belong to only one collection at a time, so fresh
                ' objects are needed for each call.
                com.Parameters.AddRange(aspParams)
                com.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Sub

    ' ***********************************************************************************
    ' Routine:  Update
    ' 
    ' Description:  This method updates a record in the table.
    ' 
    ' Parameters:   scConnection - A valid SqlConnection object
    '               stTransaction - A valid SqlTransaction object
    '               guidRePrintLabelID - A value to be used for the [RePrintLabelID] column
    '               strPipeNumber - A value to be used for the [PipeNumber] column
    '               guidLocationID - A value to be used for the [LocationID] column
    '               strOperatorName - A value to be used for the [OperatorName] column
    '               blnErrorPrinting - A value to be used for the [ErrorPrinting] column
    '               dtCreatedDate - A value to be used for the [CreatedDate] column
    '               dtModifiedDate - A value to be used for the [ModifiedDate] column
    ' ***********************************************************************************
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal guidRePrintLabelID As Guid, _
                                       ByVal strPipeNumber As String, _
                                       ByVal guidLocationID As Nullable(Of Guid), _
                                       ByVal strOperatorName As String, _
                                       ByVal blnErrorPrinting As Nullable(Of Boolean), _
                                       ByVal dtCreatedDate As Nullable(Of Date), _
                                       ByVal dtModifiedDate As Nullable(Of Date))
        ' Identical to the first overload except that the command is enlisted in the caller's
        ' transaction; the full-row NULL-clearing behaviour is the same.
        Try
            Dim strUpdate As String = "UPDATE [RePrintLabel] " & _
             "SET [PipeNumber] = @PipeNumber, " & _
              "[LocationID] = @LocationID, " & _
              "[OperatorName] = @OperatorName, " & _
              "[ErrorPrinting] = @ErrorPrinting, " & _
              "[CreatedDate] = @CreatedDate, " & _
              "[ModifiedDate] = @ModifiedDate " & _
             "WHERE [RePrintLabelID] = @RePrintLabelID"

            ' stTransaction must belong to scConnection. A failure here is wrapped and rethrown
            ' without rolling back, so committing or rolling back stays with the caller.
            Using com As New SqlCommand(strUpdate, scConnection, stTransaction)
                com.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID

                ' Parameter binding and the Nothing/empty-to-DBNull mapping match the
                ' non-transactional overload, so the two must be changed together to stay
                ' consistent.
                If strPipeNumber Is Nothing Then
                    com.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    com.Parameters.Add("@PipeNumber", SqlDbType.VarChar).Value = strPipeNumber
                End If

                If Not guidLocationID.HasValue Then
                    com.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    com.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strOperatorName Is Nothing Then
                    com.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    com.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If Not blnErrorPrinting.HasValue Then
                    com.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = DBNull.Value
                Else
                    com.Parameters.Add("@ErrorPrinting", SqlDbType.Bit).Value = blnErrorPrinting
                End If

                If Not dtCreatedDate.HasValue Then
                    com.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    com.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If Not dtModifiedDate.HasValue Then
                    com.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    com.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' As above, zero affected rows is not reported, even inside a transaction.
                com.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Sub

    ' ***********************************************************************************
    ' Routine:  Update
    ' 
    ' Description:  This method updates a record in the table.
    ' 
    ' Parameters:   scConnection - A valid SqlConnection object
    '               stTransaction - A valid SqlTransaction object
    '               guidRePrintLabelID - A value to be used for the [RePrintLabelID] column
    '               aspParams - An array of SqlParameter objects to be include in the update statement
    ' ***********************************************************************************
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal guidRePrintLabelID As Guid, _
                                       ByVal ParamArray aspParams() As SqlParameter)
        ' Same SET-list construction as the non-transactional ParamArray overload, but the command
        ' runs inside stTransaction.
        Dim strParams As New List(Of String)

        Try
            ' A name without '@' aborts before any SQL is sent, so nothing in the transaction is
            ' touched by this call.
            For Each spCur As SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                Else
                    strParams.Add("[" & spCur.ParameterName.TrimStart("@"c) & "] = " & spCur.ParameterName)
                End If
            Next

            ' An empty aspParams again produces "SET  WHERE", and the resulting server error is
            ' wrapped below; whether that error affects the transaction depends on the server.
            Dim strUpdate As String = "UPDATE [RePrintLabel] " & _
             "SET " & String.Join(", ", strParams.ToArray()) & _
             " WHERE [RePrintLabelID] = @RePrintLabelID"

            ' The command is enlisted in the caller's transaction, which must be on the same
            ' connection; the supplied parameter objects become owned by this command's
            ' collection.
            Using com As New SqlCommand(strUpdate, scConnection, stTransaction)
                com.Parameters.Add("@RePrintLabelID", SqlDbType.UniqueIdentifier).Value = guidRePrintLabelID
                com.Parameters.AddRange(aspParams)
                com.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.Update: Error updating record in table ""RePrintLabel"": " & exp.Message, exp)
        End Try
    End Sub

#End Region

#Region " Data Retrieval Routines "

    ''' <summary>
    ''' Reads the whole table but keeps only the first row. With no ORDER BY, which row comes first
    ''' is up to the server; an empty table returns Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataRow() As clsDrRePrintLabel
        Dim drRePrintLabel As clsDrRePrintLabel = Nothing

        Try
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"

            ' Every call opens a new connection from g_strConnectionString and disposes it at End
            ' Using, even when an exception is thrown.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    Using da As New SqlDataAdapter(com)
                        ' The returned row stays attached to this typed table object, which is
                        ' disposed when this Using block ends.
                        Using dtRePrintLabels As New clsDtRePrintLabel
                            da.Fill(dtRePrintLabels)
                            If dtRePrintLabels.Rows.Count > 0 Then ' Return a data row
                                ' DirectCast relies on the typed table producing clsDrRePrintLabel
                                ' rows; any other row type throws InvalidCastException, which is
                                ' then wrapped below.
                                drRePrintLabel = DirectCast(dtRePrintLabels.Rows(0), clsDrRePrintLabel)
                            End If
                        End Using
                    End Using
                End Using
                ' End Using would also close the connection; the explicit Close only runs on the
                ' success path.
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return drRePrintLabel
    End Function

    Public Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrRePrintLabel
        Dim drRePrintLabel As clsDrRePrintLabel = Nothing

        Try
            Dim strConditions As New List(Of String)
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spCur As SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                Else
                    ' Unlike Update, Trim removes '@' from both ends of the name. A parameter
                    ' whose value is DBNull produces "= NULL", which matches no rows under the
                    ' default ANSI_NULLS setting, so IS NULL filters cannot be written this way.
                    strConditions.Add("[" & spCur.ParameterName.Trim("@"c) & "] = " & spCur.ParameterName)
                End If
            Next
            If strConditions.Count > 0 Then
                ' The VB Join function concatenates the conditions just as String.Join would; the
                ' WHERE clause is added only when at least one condition exists.
                strSelect += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    ' The caller's SqlParameter objects are attached directly, so each call needs
                    ' its own instances.
                    com.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(com)
                        Using dtRePrintLabels As New clsDtRePrintLabel
                            da.Fill(dtRePrintLabels)
                            If dtRePrintLabels.Rows.Count > 0 Then ' Return a data row
                                ' Only the first matching row is returned, and the order among
                                ' several matches is not defined.
                                drRePrintLabel = DirectCast(dtRePrintLabels.Rows(0), clsDrRePrintLabel)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return drRePrintLabel
    End Function

    Public Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrRePrintLabel
        Dim drRePrintLabel As clsDrRePrintLabel = Nothing

        Try
            Dim strConditions As New List(Of String)
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spCur As SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                Else
                    ' The test looks at the runtime Value, not SqlDbType, so a string-typed
                    ' parameter whose Value is Nothing or DBNull falls back to "=".
                    If TypeOf spCur.Value Is String Then
                        strConditions.Add("[" & spCur.ParameterName.Trim("@"c) & "] LIKE " & spCur.ParameterName)
                    Else
                        strConditions.Add("[" & spCur.ParameterName.Trim("@"c) & "] = " & spCur.ParameterName)
                    End If
                End If
            Next
            If strConditions.Count > 0 Then
                strSelect += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    ' Parameters are bound after the WHERE text is built, so their names must
                    ' match the placeholders generated above.
                    com.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(com)
                        Using dtRePrintLabels As New clsDtRePrintLabel
                            da.Fill(dtRePrintLabels)
                            If dtRePrintLabels.Rows.Count > 0 Then ' Return a data row
                                drRePrintLabel = DirectCast(dtRePrintLabels.Rows(0), clsDrRePrintLabel)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            ' Errors from this routine carry the same message prefix as GetDataRow.
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return drRePrintLabel
    End Function

    ''' <summary>
    ''' Looks up a row by key and returns the first match, or Nothing when no row has that ID.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal guidRePrintLabelID As Guid) As clsDrRePrintLabel
        Dim drRePrintLabel As clsDrRePrintLabel = Nothing

        Try
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] WHERE [RePrintLabelID] = @RePrintLabelID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    ' AddWithValue infers the UniqueIdentifier type from the Guid argument, so no
                    ' explicit SqlDbType is needed here.
                    com.Parameters.AddWithValue("@RePrintLabelID", guidRePrintLabelID)
                    Using da As New SqlDataAdapter(com)
                        Using dtRePrintLabels As New clsDtRePrintLabel
                            da.Fill(dtRePrintLabels)
                            If dtRePrintLabels.Rows.Count > 0 Then ' Return a data row
                                drRePrintLabel = DirectCast(dtRePrintLabels.Rows(0), clsDrRePrintLabel)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataRow: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return drRePrintLabel
    End Function

    ''' <summary>
    ''' Returns every row as a new typed table that is not disposed here, so ownership passes to the
    ''' caller. An empty table yields a table with zero rows, not Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtRePrintLabel
        ' No initial value is needed: every path that reaches Return has assigned the table,
        ' because every failure ends in a Throw.
        Dim dtRePrintLabels As clsDtRePrintLabel

        Try
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    Using da As New SqlDataAdapter(com)
                        ' The table is created outside any Using block so that it outlives the
                        ' adapter and the connection.
                        dtRePrintLabels = New clsDtRePrintLabel()
                        da.Fill(dtRePrintLabels)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return dtRePrintLabels
    End Function

    ''' <summary>
    ''' Returns all rows sorted by strOrderBy, which is concatenated into the SQL only after every
    ''' comma-separated term passes the column whitelist.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtRePrintLabel
        Dim dtRePrintLabels As clsDtRePrintLabel

        Try
            ' Only known columns with an optional sort direction may be used for ordering
            For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
                ' Each term must be one of the seven column names, optionally in brackets,
                ' optionally followed by ASC or DESC, with surrounding whitespace allowed and case
                ' ignored. "PipeNumber DESC, [CreatedDate]" passes; "Len(PipeNumber)" does not.
                If Not Regex.IsMatch(strTerm, "^\s*\[?(RePrintLabelID|PipeNumber|LocationID|OperatorName|ErrorPrinting|CreatedDate|ModifiedDate)\]?(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                    ' The whole original expression is quoted in the message, and the Catch below
                    ' wraps it under the GetDataTable prefix.
                    Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
            Next

            ' Only text that passed the check above reaches this concatenation, because a single
            ' failing term throws before the SELECT is built.
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel] ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    Using da As New SqlDataAdapter(com)
                        dtRePrintLabels = New clsDtRePrintLabel()
                        da.Fill(dtRePrintLabels)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return dtRePrintLabels
    End Function

    ''' <summary>
    ''' Same AND-joined equality filtering as the filtered GetDataRow, but all matching rows are
    ''' returned; with no parameters, this returns the whole table.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtRePrintLabel
        Dim dtRePrintLabels As clsDtRePrintLabel

        Try
            Dim strConditions As New List(Of String)
            Dim strSelect As String = "SELECT [RePrintLabelID], [PipeNumber], [LocationID], [OperatorName], [ErrorPrinting], [CreatedDate], [ModifiedDate] FROM [RePrintLabel]"
            For Each spCur As SqlParameter In aspParams
                If Not spCur.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spCur.ParameterName)
                Else
                    ' Trim removes '@' from both ends of the name, so the column name is whatever
                    ' lies between them.
                    strConditions.Add("[" & spCur.ParameterName.Trim("@"c) & "] = " & spCur.ParameterName)
                End If
            Next
            If strConditions.Count > 0 Then
                strSelect += " WHERE " & Join(strConditions.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using com As New SqlCommand(strSelect, scConnection)
                    ' The caller's parameter objects are attached here; placeholders and
                    ' parameters correspond one for one because both come from the same aspParams.
                    com.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(com)
                        dtRePrintLabels = New clsDtRePrintLabel()
                        ' Fill adds the matching rows to the new typed table, and no rows yields
                        ' an empty table rather than Nothing.
                        da.Fill(dtRePrintLabels)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As System.Exception
            Throw New System.ApplicationException("clsDBRePrintLabel.GetDataTable: Error retrieving data from table ""RePrintLabel"": " & exp.Message, exp)
        End Try

        Return dtRePrintLabels
    End Function

#End Region

End Class

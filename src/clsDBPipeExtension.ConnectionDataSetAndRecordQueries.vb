' Loads rows of the PipeExtension table into the typed dataset clsDsPipeExtension. Every method
' selects the same twelve columns and then, depending on the variant, adds a WHERE clause and an
' ORDER BY before filling through a SqlDataAdapter. Filtered variants build the WHERE clause from
' the names of the SqlParameter objects the caller passes, and sort variants first check the
' caller's ORDER BY text with ValidatedOrderBy. The caller owns the connection, and for GetDataRow
' the transaction too. Any failure other than a thread abort is wrapped in an ApplicationException
' whose message names the method.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPipeExtension

#Region "Data Retrieval"

    '*****************************************************************************************************
    'Procedure:     GetDataSet
    'Purpose:       Gets the entire Dataset for PipeExtension
    'Returns:       dsPipeExtension
    '*****************************************************************************************************
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPipeExtension

        ' The Try also covers building the SQL, so a failure anywhere in the method reaches the
        ' wrapping Catch below.
        Try
            ' With no WHERE clause, the whole table is returned.
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    ' Rows are loaded into the dataset's table named PipeExtension, which is how
                    ' callers of every variant find them.
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            ' A thread abort is rethrown as it is, so the general Catch below does not wrap it in
            ' an ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so the SQL or connection error
            ' stays available to the caller.
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns the whole table ordered by caller-supplied text, for example "[PileNumber] DESC,
    ''' PipeNumber". That text is spliced into the SQL, so it must get past ValidatedOrderBy first.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPipeExtension

        Try
            ' If ValidatedOrderBy rejects the text, its exception is thrown inside this Try, so it
            ' reaches the caller wrapped a second time with the prefix below.
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapping as the other readers; the message text is identical to the unsorted
            ' GetDataSet.
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function

    '*****************************************************************************************************
    'Procedure:     GetDataSet
    'Purpose:       Gets a filtered Dataset for PipeExtension
    'Arguments:     [List of Parameters - each named "@" followed by its column name]
    'Returns:       dsPipeExtension
    '*****************************************************************************************************
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        ' Each parameter's name doubles as the column name. For example, "@PileNumber" yields the
        ' term "[PileNumber] = @PileNumber", and the terms are joined with AND.
        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            ' If no parameters are passed, the loop adds nothing and the query returns the whole
            ' table.
            For Each spParameter In aspParams
                ' The leading "@" is required because the same name is used both as the SQL
                ' placeholder and, once stripped, as the column reference.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim removes "@" characters from both ends of the name, and only the result goes
                ' between the brackets.
                sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If sstWhereTerms.Count > 0 Then
                ' Join comes from the Visual Basic runtime. Two parameters, @PipeNumber and
                ' @LocationID, give " WHERE [PipeNumber] = @PipeNumber AND [LocationID] =
                ' @LocationID".
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's own parameter objects are attached, so their values, types and
                ' sizes are what the server receives for the placeholders built above.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Combines the equality filter of the parameterised GetDataSet with a validated ORDER BY.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If sstWhereTerms.Count > 0 Then
                ' WHERE must come before ORDER BY, which is why the filter terms are appended
                ' first.
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            ' The sort text is validated and appended only after the filter, and the validation
            ' exception is wrapped by the Catch below.
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Works like the parameterised GetDataSet, except that string values are matched with LIKE and
    ''' not with =.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The choice depends on the runtime type of each parameter's Value. A String such
                ' as "P-1%" gives "[PipeNumber] LIKE @PipeNumber", so % and _ act as wildcards. A
                ' Guid or a number gives an equality term.
                If TypeOf spParameter.Value Is String Then
                    ' A string value without wildcards still matches like equality, apart from
                    ' LIKE's own rules for trailing spaces.
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If sstWhereTerms.Count > 0 Then
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters are added after the SQL text is complete, so each placeholder
                ' written into the WHERE clause has a matching parameter.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Applies the LIKE-or-equality filter, then appends a validated ORDER BY, in that order.
    ''' </summary>
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The same type test as GetDataSetLike: String values get LIKE, everything else
                ' gets =.
                If TypeOf spParameter.Value Is String Then
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If sstWhereTerms.Count > 0 Then
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause, because SQL requires ORDER BY to come last.
            strSQL &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Reads the rows whose PipeExtensionID equals the given Guid. If none match, the returned
    ''' dataset's PipeExtension table has zero rows rather than the method failing.
    ''' </summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidPipeExtensionID As Guid) As clsDsPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid argument, so the value is sent as
                ' a uniqueidentifier parameter rather than as text.
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters on one ID and then sorts. The sort text is validated before the SqlCommand is
    ''' created.
    ''' </summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeExtensionID As Guid) As clsDsPipeExtension

        Try
            ' ValidatedOrderBy runs while this string is built, so an invalid sort throws before
            ' any database call is made.
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetDataSet: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the same dataset as GetDataSet with a Guid. Only the method name in the error
    ''' message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidPipeExtensionID As Guid) As clsDsPipeExtension

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PipeExtensionID", guidPipeExtensionID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    ' The caller gets the whole dataset, not a row, so it must check the
                    ' PipeExtension table's row count itself.
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetRecord: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Equality-filtered read that gives the same query and result as the parameterised GetDataSet,
    ''' but reports errors as GetRecord.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' "@FirstPipeNumber" becomes "[FirstPipeNumber] = @FirstPipeNumber". The parameter
                ' name therefore has to be spelled exactly as the column.
                sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
            Next

            If sstWhereTerms.Count > 0 Then
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Every parameter passed in is attached, and each one has a matching term in the
                ' WHERE clause built above.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetRecord: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Pattern-matching counterpart of GetRecord: String values use LIKE, other values use =, and
    ''' an empty parameter list returns the whole table.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeExtension

        Try
            Dim sstWhereTerms As New System.Collections.Generic.List(Of String)
            Dim spParameter As SqlParameter
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only the runtime type of Value decides the operator. A numeric value passed as a
                ' string would therefore be compared with LIKE.
                If TypeOf spParameter.Value Is String Then
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
                Else
                    sstWhereTerms.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
                End If
            Next

            If sstWhereTerms.Count > 0 Then
                strSQL &= " WHERE " & Join(sstWhereTerms.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The SQL text only names placeholders; the values are bound here, so strings
                ' containing quotes are not written into the SQL.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsPipeExtension
                    daAdapter.Fill(dsDataSet, "PipeExtension")
                    Return dsDataSet
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetRecord: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Checks each comma-separated term of an ORDER BY expression and returns the text unchanged if
    ''' every term passes. Each term must be a plain word or a bracketed name, optionally dotted,
    ''' such as "[PipeExtension].[Length]", followed by an optional ASC or DESC in any letter case.
    ''' </summary>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String

        Dim strTerm As String
        ' Split comes from the Visual Basic runtime. An empty string gives one empty term, which
        ' fails the pattern, so an empty sort is rejected rather than producing "ORDER BY " with
        ' nothing after it.
        For Each strTerm In Split(strOrderBy, ",")
            ' Terms containing semicolons, parentheses, quotes or extra words fail the pattern. A
            ' bare number such as "2" passes, because \w also matches digits.
            If Not Regex.IsMatch(strTerm, "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then
                ' The message shows the whole expression rather than the failing term. Callers
                ' wrap this exception again in their own Catch.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
        Next
        ' The input is returned as is, with no trimming or rebuilding, so what was checked is
        ' exactly what gets spliced into the SQL.
        Return strOrderBy

    End Function

#End Region

#Region "Batch Table Operations"

    ''' <summary>
    ''' Reads the table inside the caller's transaction and returns its first row as a typed row, or
    ''' Nothing if the table is empty.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBPipeExtension.clsDrPipeExtension

        ' Starts as Nothing, so an empty table or a path that assigns nothing returns Nothing
        ' rather than failing.
        Dim drDataRow As clsDBPipeExtension.clsDrPipeExtension = Nothing

        Try
            Dim strSQL As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], [CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] FROM [PipeExtension]"
            ' The transaction is passed to the command because SqlCommand will not run on a
            ' connection with a pending local transaction unless that transaction is assigned.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDBPipeExtension.clsDtPipeExtension
                        ' Fill loads into the typed table directly, so the rows it creates are
                        ' clsDrPipeExtension instances and the cast below holds.
                        daAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then
                            ' There is no WHERE or ORDER BY, so which row counts as first is
                            ' decided by the server's return order.
                            drDataRow = CType(dtDataTable.Rows(0), clsDBPipeExtension.clsDrPipeExtension)
                        End If
                    End Using
                End Using
            End Using
        Catch thErr As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A thread abort was rethrown unchanged above; every other error, including a failed
            ' cast, is wrapped here.
            Throw New ApplicationException("clsDBPipeExtension.GetDataRow: Error retrieving data from table ""PipeExtension"": " & ex.Message, ex)
        End Try

        ' Returns after the Using blocks have disposed the command, adapter and table, handing the
        ' caller the row reference that was taken out before they closed.
        Return drDataRow

    End Function

#End Region

End Class

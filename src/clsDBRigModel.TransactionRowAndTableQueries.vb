' Shared read methods for the RigModel table. Each one builds a SELECT of the RigModelID, RigNo
' and IsActive columns and may add a WHERE clause from caller-supplied SqlParameters. In the Like
' variants, string values get LIKE instead of "=", and the Sort variants add an ORDER BY that
' IsValidOrderBy has screened. The query runs through a SqlDataAdapter into a typed DataSet, a
' typed DataTable, or the first typed row. No state is shared between calls: each call creates and
' disposes its own command and adapter, the caller owns the connection and any transaction, and
' failures come back wrapped in ApplicationException.
Imports System.Data.SqlClient, System.Reflection
Partial Friend NotInheritable Class clsDBRigModel

#Region "Methods - Data Access - Get Records - DataSet"

    ''' <summary>
    ''' Retrieve records from table "RigModel"
    ''' into a DataSet.  Records retrieved are based 
    ''' on the specified parameters.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' Builds the query, fills a new clsDsRigModel and returns it. The command gets no
        ' transaction, so it can't run on a connection that has a pending local SqlTransaction;
        ' the transaction-aware methods below cover that case.
        Dim dsTable As clsDsRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            ' With no parameters this base text runs unchanged and returns every row of the table.
            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' Each parameter's name serves as both column and placeholder, so "@RigNo" becomes
            ' "[RigNo] = @RigNo". An empty ParamArray adds no condition.
            For Each spParam In aspParams
                ' A name without "@" is rejected before any SQL runs. That ApplicationException is
                ' caught by the outer handler and wrapped again, so callers see it as the inner
                ' exception.
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column is whatever text remains after the "@" is trimmed. It is not checked
                ' against the three selected columns, so an unknown name fails at the server and
                ' comes back wrapped.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                ' The WHERE is added only when there is at least one condition, and conditions are
                ' ANDed. For example, two parameters give "WHERE [RigNo] = @RigNo AND [IsActive] =
                ' @IsActive".
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            scCommand = New SqlCommand(strSQL, scConnection)

            Try

                ' The caller's parameter objects are attached, so their values bind to the
                ' placeholders and never become part of the SQL text.
                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dsTable = New clsDsRigModel()
                    ' Fill opens the connection if it is closed and closes it again afterwards. It
                    ' leaves an already open connection open. Rows go into the dataset table named
                    ' "RigModel".
                    sdaTable.Fill(dsTable, "RigModel")

                Finally

                    ' The adapter and then the command are disposed whether Fill succeeded or
                    ' threw. The connection belongs to the caller and is not disposed here.
                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            ' A thread abort passes through as itself instead of being wrapped like other errors.
            Throw

        Catch exp As Exception

            ' Any other failure is wrapped: the original exception is kept as InnerException and
            ' its message follows the method and table prefix.
            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        ' This point is reached only when nothing threw, so dsTable has been assigned.
        Return dsTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel"
    ''' into a DataSet.  Records retrieved are based 
    ''' on the specified parameters.  String parameter values
    ''' are checked for existence within the value.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsRigModel

        ' Same flow as GetRecord except for how each condition's operator is chosen. It also has
        ' no transaction.
        Dim dsTable As clsDsRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. A String gives LIKE. Nothing,
                ' DBNull, numbers, Booleans and Guids all give "=".
                If TypeOf spParam.Value Is String Then
                    ' No wildcards are added, so callers put % or _ into the value themselves.
                    ' With Value "R%", "[RigNo] LIKE @RigNo" matches every RigNo starting with R,
                    ' while "R1" alone acts like an equality test.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' As in GetRecord, an empty ParamArray leaves the query unfiltered.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            scCommand = New SqlCommand(strSQL, scConnection)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dsTable = New clsDsRigModel()
                    ' Fill targets the "RigModel" table of a fresh dataset, so results from
                    ' earlier calls never mix in.
                    sdaTable.Fill(dsTable, "RigModel")

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dsTable

    End Function

#End Region

#Region "Methods - Data Access - Get Records - DataRow"

    ''' <summary>
    ''' Retrieve record from table "RigModel"
    ''' and assign to an instance of clsDrRigModel.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRigModel.clsDrRigModel

        ' drRow starts as Nothing, which is what the caller gets back when the table holds no
        ' rows. With no filter, the result is simply the first row the server returns.
        Dim drRow As clsDBRigModel.clsDrRigModel = Nothing
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter
        Dim dtTable As clsDBRigModel.clsDtRigModel

        Try

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' The caller's transaction is attached so the read runs inside it. Nothing is
            ' acceptable when the connection has no pending transaction.
            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    ' Each call fills its own typed table, and the only thing kept from it is a
                    ' reference to its first row.
                    dtTable = New clsDBRigModel.clsDtRigModel()

                    Try

                        ' Filling the typed table directly means its rows are created by that
                        ' table.
                        sdaTable.Fill(dtTable)

                        ' The count test avoids indexing an empty table, leaving drRow as Nothing.
                        If dtTable.Rows.Count > 0 Then
                            ' DirectCast throws InvalidCastException if the row isn't a
                            ' clsDrRigModel, and the outer catch wraps that like any other error.
                            drRow = DirectCast(dtTable.Rows(0), clsDBRigModel.clsDrRigModel)
                        End If

                    Finally

                        ' The row reference is captured before this Finally disposes the table.
                        If Not dtTable Is Nothing Then
                            dtTable.Dispose()
                        End If

                    End Try

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        ' Callers must treat Nothing as "no matching row".
        Return drRow

    End Function

    ''' <summary>
    ''' Retrieve record from table "RigModel"
    ''' and assign to an instance of clsDrRigModel.
    ''' Records retrieved are based on the specified parameters.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDrRigModel

        ' Applies the same equality filter as GetRecord but keeps only the first matching row.
        ' When several rows match, the rest are dropped, and without ORDER BY the server fixes no
        ' order among them.
        Dim drRow As clsDBRigModel.clsDrRigModel = Nothing
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter
        Dim dtTable As clsDBRigModel.clsDtRigModel

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' The "@" check and column naming are the same as in GetRecord.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters this overload behaves like the parameterless GetDataRow.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Unlike GetRecord, the command joins the caller's transaction.
            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                ' The parameters must be attached before Fill, because the placeholders built
                ' above refer to them by name.
                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()

                    Try

                        sdaTable.Fill(dtTable)

                        ' Zero matches leaves drRow as Nothing instead of raising an error.
                        If dtTable.Rows.Count > 0 Then
                            drRow = DirectCast(dtTable.Rows(0), clsDBRigModel.clsDrRigModel)
                        End If

                    Finally

                        If Not dtTable Is Nothing Then
                            dtTable.Dispose()
                        End If

                    End Try

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return drRow

    End Function

    ''' <summary>
    ''' Retrieve record from table "RigModel"
    ''' and assign to an instance of clsDrRigModel.
    ''' Records retrieved are based on the specified parameters.
    ''' String parameter values are checked for existence within
    ''' the value.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDrRigModel

        ' Combines the LIKE choice with the first-row result. For example, @RigNo = "R%" with
        ' @IsActive = True gives "WHERE [RigNo] LIKE @RigNo AND [IsActive] = @IsActive", and only
        ' the first returned row is kept.
        Dim drRow As clsDBRigModel.clsDrRigModel = Nothing
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter
        Dim dtTable As clsDBRigModel.clsDtRigModel

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A non-string value, including a Guid for RigModelID, still gets "=".
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()

                    Try

                        ' Fill runs inside the caller's transaction, so it sees that transaction's
                        ' uncommitted changes.
                        sdaTable.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRow = DirectCast(dtTable.Rows(0), clsDBRigModel.clsDrRigModel)
                        End If

                    Finally

                        If Not dtTable Is Nothing Then
                            dtTable.Dispose()
                        End If

                    End Try

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return drRow

    End Function

    ' The following are code generated using overloaded methods. These methods
    ' are generated based upon table indexes.

    ''' <summary>
    ''' Retrieve record from table "RigModel"
    ''' and assign to an instance of clsDrRigModel.
    ''' The record is identified by the Primary Key.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidRigModelID As System.Guid) As clsDBRigModel.clsDrRigModel

        ' Looks a row up by its RigModelID value. The SQL text is fixed here, so no
        ' caller-supplied name needs the "@" check.
        Dim drRow As clsDBRigModel.clsDrRigModel = Nothing
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter
        Dim dtTable As clsDBRigModel.clsDtRigModel

        Try

            ' The only condition is RigModelID, bound to the single parameter added below.
            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel] WHERE [RigModelID] = @RigModelID"

            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                ' AddWithValue infers the UniqueIdentifier type from the Guid. Guid.Empty is sent
                ' like any other value and simply matches whatever row holds it.
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()

                    Try

                        sdaTable.Fill(dtTable)

                        ' A missing ID yields Nothing rather than an exception.
                        If dtTable.Rows.Count > 0 Then
                            drRow = DirectCast(dtTable.Rows(0), clsDBRigModel.clsDrRigModel)
                        End If

                    Finally

                        If Not dtTable Is Nothing Then
                            dtTable.Dispose()
                        End If

                    End Try

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return drRow

    End Function

#End Region

#Region "Methods - Data Access - Get Records - DataTable"

    ''' <summary>
    ''' Checks that a sort expression holds only column names,
    ''' brackets, commas, periods and sort directions.
    ''' </summary>
    Private Shared Function IsValidOrderBy(ByVal strOrderBy As String) As Boolean

        ' Screens the text that the Sort methods paste into ORDER BY. Validation happens in two
        ' passes: first per character, then per comma-separated item.
        Dim chrValue As Char
        Dim strItem As String
        Dim astrWords() As String

        ' Nothing fails the check, so the Sort methods throw "Invalid sort expression" for a
        ' Nothing argument instead of skipping the sort.
        If strOrderBy Is Nothing Then
            Return False
        End If

        ' Only letters, digits, white space, "_", brackets, commas and periods pass. "[RigNo]
        ' DESC, IsActive" is accepted. Anything with quotes, semicolons, dashes or parentheses
        ' is rejected, which also rules out function calls. Letters include any Unicode
        ' letter. An empty string passes the check and adds no ORDER BY.
        For Each chrValue In strOrderBy
            ' The check stops at the first character outside the allowed set. White space counts
            ' as allowed, including tabs and line breaks.
            If Not (Char.IsLetterOrDigit(chrValue) OrElse Char.IsWhiteSpace(chrValue) OrElse "_[],.".IndexOf(chrValue) >= 0) Then
                Return False
            End If
        Next

        ' Each comma-separated item must be one column name, optionally followed by ASC or
        ' DESC.
        For Each strItem In strOrderBy.Split(","c)
            ' An empty separator array splits on any white space, and RemoveEmptyEntries drops the
            ' gaps. So " RigNo   DESC " yields the two words "RigNo" and "DESC".
            astrWords = strItem.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
            ' Three words are rejected, for example "RigNo DESC ASC" or "Rig No DESC".
            If astrWords.Length > 2 Then
                Return False
            End If
            ' The direction word is compared ignoring case, so "rigno desc" passes and "RigNo
            ' DOWN" fails. The first word is not compared with the table's columns, so an unknown
            ' name is only rejected later by the server.
            If astrWords.Length = 2 AndAlso Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                Return False
            End If
        Next

        ' Reaching here means every item has one or two words and every second word is ASC or
        ' DESC.
        Return True

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRigModel.clsDtRigModel

        ' Returns every row unfiltered and unsorted. An empty table yields an empty clsDtRigModel,
        ' not Nothing.
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            ' The caller's transaction is attached as in GetDataRow.
            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    ' All fetched rows stay in the returned table. Unlike GetDataRow, the table is
                    ' not disposed here because the caller receives it.
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel sorting on a specified column.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBRigModel.clsDtRigModel

        ' The sort text is screened before any SQL is built, so a rejected expression never
        ' reaches the server. The rejection is wrapped by the outer catch.
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"
            ' Text that is empty or only white space passes the check and adds nothing. Anything
            ' else is appended as written, so "RigNo DESC" gives "... FROM [RigModel] ORDER BY
            ' RigNo DESC", and the server does the sorting.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel based upon the 
    ''' specified parameters.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDtRigModel

        ' The same equality filter as GetRecord, but it runs inside the caller's transaction and
        ' returns a typed table instead of a dataset.
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each condition uses "=", even for string values.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                ' All parameters are ANDed, so each one narrows the result further.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel based upon the 
    ''' specified parameters.  The results are sorted based on
    ''' a specified column.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDtRigModel

        ' WHERE is built first and ORDER BY is appended last, matching the clause order SQL
        ' requires.
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                ' A badly named parameter is reported before the sort text is examined, because
                ' this loop runs first.
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' Validation runs after the WHERE is built but before any command exists, so a
            ' rejected sort still sends nothing to the server.
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' With @IsActive and "RigNo" this gives "... WHERE [IsActive] = @IsActive ORDER BY
            ' RigNo".
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy
            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel based upon the 
    ''' specified parameters.  String parameter values
    ''' are checked for existence within the value.
    ''' </summary>
    Public Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDtRigModel

        ' The LIKE-for-strings filter of GetRecordLike, run inside the caller's transaction and
        ' returned as a typed table.
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only a String value gets LIKE. A string column matched with a non-string value
                ' still gets "=".
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    ' Every matching row is kept; nothing is trimmed to a single row.
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Retrieve records from table "RigModel" into
    ''' an instance of clsDTRigModel based upon the 
    ''' specified parameters.  String parameter values
    ''' are checked for existence within the value.
    ''' The results are sorted based on a specified column.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBRigModel.clsDtRigModel

        ' Combines LIKE filtering with a screened sort. For example, @RigNo = "A%" and "RigNo
        ' DESC" give "... WHERE [RigNo] LIKE @RigNo ORDER BY RigNo DESC".
        Dim dtTable As clsDBRigModel.clsDtRigModel
        Dim lstWhere As List(Of String)
        Dim spParam As SqlParameter
        Dim strSQL As String
        Dim scCommand As SqlCommand
        Dim sdaTable As SqlDataAdapter

        Try

            lstWhere = New List(Of String)

            strSQL = "SELECT [RigModelID], [RigNo], [IsActive] FROM [RigModel]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") = True Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is still chosen from the runtime type of each value, exactly as in
                ' GetDataTableLike.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            If Not IsValidOrderBy(strOrderBy) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The ORDER BY goes after any WHERE, so the sort applies only to the filtered rows.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy
            scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            Try

                scCommand.Parameters.AddRange(aspParams)

                sdaTable = New SqlDataAdapter(scCommand)

                Try

                    dtTable = New clsDBRigModel.clsDtRigModel()
                    ' Rows arrive in the order produced by the ORDER BY, or in no fixed order when
                    ' the sort text is empty.
                    sdaTable.Fill(dtTable)

                Finally

                    If Not sdaTable Is Nothing Then
                        sdaTable.Dispose()
                    End If

                End Try

            Finally

                If Not scCommand Is Nothing Then
                    scCommand.Dispose()
                End If

            End Try

        Catch exp As System.Threading.ThreadAbortException

            Throw

        Catch exp As Exception

            ' The error path matches the other methods: thread aborts pass through, and everything
            ' else is wrapped with its inner exception kept.
            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & exp.Message, exp)

        End Try

        Return dtTable

    End Function

#End Region

End Class

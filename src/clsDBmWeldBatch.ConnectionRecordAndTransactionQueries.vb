' Reads rows of the mWeldBatch table, always selecting WeldBatchID and WeldBatchName, and returns
' them as a filled clsDsmWeldBatch set, a clsDtmWeldBatch table or a single clsDrmWeldBatch row.
' Filters come either from one Guid bound to @WeldBatchID or from caller-built SqlParameters. Each
' parameter's name, minus the '@', becomes a column name, and the resulting tests are joined with
' AND. The Like variants compare string values with LIKE and other values with '='. The Sort
' variants append a caller-supplied ORDER BY only after it passes a pattern check, and methods
' taking a SqlTransaction enlist their command in it. Every method wraps failures other than
' ThreadAbortException in an ApplicationException that keeps the original as its inner exception.
Imports System
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBmWeldBatch
    '*******************************************************************************
    'GetDataSet:
    '*******************************************************************************
    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldBatch
        ' Fills a new clsDsmWeldBatch from mWeldBatch, filtered by the given parameters. Called
        ' with no parameters, it leaves off the WHERE clause and every row is returned. Any
        ' failure, including a badly named parameter, reaches the caller as an
        ' ApplicationException whose message starts with the method label and the table name.
        Try

            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each spParam As SqlParameter In aspParams
                ' The name serves both as the column name and as the placeholder, so it is checked
                ' before any SQL is built. The throw is caught by the general handler below and
                ' rewrapped, so the caller sees this text after the 'Error retrieving data'
                ' prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A string value produces a LIKE test, so the caller controls the wildcards. For
                ' example, @WeldBatchName = 'WB%' gives [WeldBatchName] LIKE @WeldBatchName and
                ' matches names starting with WB. A Guid, number or other non-string value gives
                ' an equality test.
                If TypeOf spParam.Value Is String Then
                    ' Trim("@"c) strips '@' from both ends of the name, so '@WeldBatchName' yields
                    ' the bracketed column [WeldBatchName].
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrCriteria.Count > 0 Then
                ' Two parameters give ' WHERE [WeldBatchName] LIKE @WeldBatchName AND
                ' [WeldBatchID] = @WeldBatchID', and a row must satisfy every test.
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                ' The caller's own parameter objects are attached, so the placeholders in the text
                ' find them by name. ADO.NET will not add a SqlParameter that another command's
                ' collection already holds, so each call should be given parameter objects not
                ' attached elsewhere.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    ' The set is created only once the command and adapter exist. If Fill throws,
                    ' this set is abandoned and the caller receives the wrapped exception instead.
                    GetDataSetLike = New clsDsmWeldBatch

                    ' Fill opens the connection if it is closed and closes it again afterwards; an
                    ' already open connection is left open. Rows land in the set's table named
                    ' mWeldBatch.
                    sdaDataAdapter.Fill(GetDataSetLike, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort is not turned into an ApplicationException
            ' by the general handler below.
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Applies the same filtering as GetDataSetLike, then an ORDER BY taken from strOrderBy. The
    ''' criteria are built before the sort text is checked, so a bad parameter name is reported
    ''' ahead of a bad sort.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldBatch
        Try

            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrCriteria.Count > 0 Then
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            ' The ORDER BY text cannot be parameterised, so it is limited to a comma-separated
            ' list of column names, plain or in square brackets, each optionally followed by
            ' ASC or DESC. "[WeldBatchName] DESC, [WeldBatchID]" passes, but any quote,
            ' semicolon, dash, parenthesis or other word is rejected before the command is built.
            If Not Regex.IsMatch(strOrderBy, "^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' An empty or all-blank strOrderBy passes the pattern, because the whole list is
            ' optional, and then adds no ORDER BY. Dotted names such as mWeldBatch.WeldBatchName
            ' also pass. A Nothing value makes Regex.IsMatch throw ArgumentNullException, which
            ' the handler below wraps.
            If strOrderBy.Trim.Length > 0 Then lstrSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataSetLikeSort = New clsDsmWeldBatch

                    ' The rows follow the ORDER BY when one was added; otherwise the server
                    ' chooses their order.
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Looks up batches by key, with AddWithValue taking the uniqueidentifier type from the Guid. A
    ''' Guid that matches nothing yields no rows rather than an error.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidWeldBatchID As Guid) As clsDsmWeldBatch
        Try
            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch] WHERE [WeldBatchID] = @WeldBatchID"

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataSet = New clsDsmWeldBatch

                    sdaDataAdapter.Fill(GetDataSet, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Performs the same key lookup as GetDataSet, with an optional sort. Here the ORDER BY check,
    ''' using the same pattern as GetDataSetLikeSort, runs before any SQL text exists.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidWeldBatchID As Guid) As clsDsmWeldBatch
        Try
            If Not Regex.IsMatch(strOrderBy, "^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch] WHERE [WeldBatchID] = @WeldBatchID"
            ' An all-blank sort string leaves the key lookup unsorted.
            If strOrderBy.Trim.Length > 0 Then lstrSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataSetSort = New clsDsmWeldBatch

                    sdaDataAdapter.Fill(GetDataSetSort, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataSet: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query and returns the same kind of result as the Guid overload of GetDataSet;
    ''' only the label in the error message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidWeldBatchID As Guid) As clsDsmWeldBatch
        Try
            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch] WHERE [WeldBatchID] = @WeldBatchID"

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecord = New clsDsmWeldBatch

                    sdaDataAdapter.Fill(GetRecord, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetRecord: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match counterpart of GetRecordLike: every parameter, strings included, becomes an '='
    ''' test, so '%' or '_' inside a string value is compared literally.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldBatch
        Try
            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstrCriteria.Count > 0 Then
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecord = New clsDsmWeldBatch

                    sdaDataAdapter.Fill(GetRecord, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetRecord: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same criteria rules as GetDataSetLike, LIKE for strings and '=' otherwise, and
    ''' returns the same filled clsDsmWeldBatch; its errors carry the GetRecord label.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldBatch
        Try

            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrCriteria.Count > 0 Then
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetRecordLike = New clsDsmWeldBatch

                    sdaDataAdapter.Fill(GetRecordLike, "mWeldBatch")

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetRecord: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    '*******************************************************************************
    'GetDataRow:
    '*******************************************************************************
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBmWeldBatch.clsDrmWeldBatch
        ' Starts as Nothing so the caller gets Nothing when the table is empty. Otherwise it
        ' returns the first row of the whole table, and with no ORDER BY the server decides which
        ' row comes first.
        GetDataRow = Nothing

        Try

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            ' The transaction is given to the command because SqlClient will not run a command on
            ' a connection with a pending local transaction unless the command carries that
            ' transaction. Nothing is accepted when no transaction is open.
            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBmWeldBatch.clsDtmWeldBatch

                        sdaDataAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then
                            ' Only the first row is kept, even when the table holds many.
                            GetDataRow = dtDataTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter run inside the given transaction, returning the first matching row or
    ''' Nothing. Every parameter becomes an '=' test whatever its type.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldBatch.clsDrmWeldBatch
        GetDataRow = Nothing

        Try

            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            '****************************************
            'Iterate the parameters passed into function and build WHERE clause
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters there is no WHERE, so the first row of the whole table comes
            ' back.
            If lstrCriteria.Count > 0 Then
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBmWeldBatch.clsDtmWeldBatch

                        sdaDataAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = dtDataTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetDataRow, except that string values use LIKE. A
    ''' pattern such as 'WB%' can therefore match several rows, and only the first one returned by
    ''' the server comes back.
    ''' </summary>
    Public Shared Overloads Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBmWeldBatch.clsDrmWeldBatch
        GetDataRowLike = Nothing

        Try

            Dim lstrCriteria As List(Of String) = New List(Of String)

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            '****************************************
            'Iterate the parameters passed into function and build WHERE clause
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstrCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstrCriteria.Count > 0 Then
                lstrSQL &= " WHERE " & Join(lstrCriteria.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBmWeldBatch.clsDtmWeldBatch

                        sdaDataAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRowLike = dtDataTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the key inside the given transaction, so it sees rows that transaction has written
    ''' but not yet committed. It returns the first match or Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWeldBatchID As Guid) As clsDBmWeldBatch.clsDrmWeldBatch
        GetDataRow = Nothing

        Try
            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch] WHERE [WeldBatchID] = @WeldBatchID"

            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@WeldBatchID", guidWeldBatchID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    Using dtDataTable As New clsDBmWeldBatch.clsDtmWeldBatch

                        sdaDataAdapter.Fill(dtDataTable)

                        If dtDataTable.Rows.Count > 0 Then
                            GetDataRow = dtDataTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataRow: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    '*******************************************************************************
    'GetDataTable:
    '*******************************************************************************
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBmWeldBatch.clsDtmWeldBatch
        ' Loads every row of mWeldBatch into a new typed table, in whatever order the server
        ' returns them. The transaction is attached for the same reason as in GetDataRow.
        Try
            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataTable = New clsDBmWeldBatch.clsDtmWeldBatch

                    ' The filled table is not disposed here; it belongs to the caller once
                    ' returned.
                    sdaDataAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole table with an optional validated sort, and the check runs before the SQL
    ''' text exists. For example, strOrderBy = '[WeldBatchName] DESC' gives '... FROM [mWeldBatch]
    ''' ORDER BY [WeldBatchName] DESC'.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDBmWeldBatch.clsDtmWeldBatch
        Try
            If Not Regex.IsMatch(strOrderBy, "^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            Dim lstrSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"
            If strOrderBy.Trim.Length > 0 Then lstrSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(lstrSQL, scConnection, stTransaction)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)

                    GetDataTableSort = New clsDBmWeldBatch.clsDtmWeldBatch

                    sdaDataAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New ApplicationException("clsDBmWeldBatch.GetDataTable: Error retrieving data from table ""mWeldBatch"": " & expError.Message, expError)
        End Try
    End Function

End Class

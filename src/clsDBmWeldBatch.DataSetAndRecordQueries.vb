' Reads rows of the mWeldBatch table, with its WeldBatchID and WeldBatchName columns, into a typed
' dataset or a single typed row. Most methods build a SELECT from the SqlParameters passed in.
' Each parameter name, minus its '@', becomes a column name, and the conditions are joined with
' AND. The query then runs on a new connection opened from mdlDeclaration.g_strConnectionString
' and fills a new clsDsmWeldBatch. The Like variants compare string values with LIKE, the Sort
' variants append a checked ORDER BY, and the GetDataRow overloads use a caller-supplied
' connection and return only the first row.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clsDBmWeldBatch

#Region " public Shared Functions "

#Region " Get DataSets "

    ''' <summary>
    ''' Returns every mWeldBatch row matching all the given parameters by equality, or the whole
    ''' table when no parameters are passed. Each parameter's name must equal a column name with a
    ''' leading '@', because the same name serves both as the column and as the placeholder.
    ''' </summary>
    Public Shared Overloads Function GetDataSet( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            ' Holds one "[Column] = @Column" condition per parameter, in the order given, so the
            ' WHERE clause follows the caller's order.
            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                ' A name without '@' would yield a placeholder the SQL cannot bind, so it is
                ' rejected before any connection is opened.
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    ' Trim("@") strips '@' from both ends to get the column name: "@WeldBatchName"
                    ' becomes "[WeldBatchName] = @WeldBatchName". Only values travel as
                    ' parameters; the column name is spliced into the SQL text.
                    alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                        & "] = " & sqlParameter.ParameterName)
                End If
            Next
            ' With no parameters the WHERE clause is left off, so an empty call returns all rows
            ' rather than none.
            If alstrParameters.Count > 0 Then
                ' Two parameters @WeldBatchID and @WeldBatchName give "... WHERE [WeldBatchID] =
                ' @WeldBatchID AND [WeldBatchName] = @WeldBatchName".
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            ' The Using blocks close and dispose the connection, command and adapter even when
            ' Fill throws, so no connection is held after an error.
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    ' The caller's SqlParameter objects are attached as they are, so their values,
                    ' types and sizes go to the server unchanged.
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSet = New clsDsmWeldBatch
                        ' Rows land in the dataset table named "mWeldBatch". If no row matches,
                        ' the dataset is still returned with that table empty, not Nothing.
                        sqlDataAdapter.Fill(GetDataSet, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not hidden inside the
            ' ApplicationException wrapper below.
            Throw
        Catch Exc As Exception
            ' Any other failure, including the '@' check above, is rethrown as an
            ' ApplicationException that names the table and keeps the original as InnerException.
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Same equality filter as GetDataSet, with strOrderBy appended as an ORDER BY clause. Because
    ''' ORDER BY text cannot be passed as a parameter, it is checked against a pattern before use.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                        & "] = " & sqlParameter.ParameterName)
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            ' Accepts one or more comma-separated sort items, each made of word characters, dots
            ' and square brackets, optionally followed by ASC or DESC in any case. For example,
            ' "[WeldBatchName] desc, WeldBatchID" passes, while text containing a semicolon, quote
            ' or parenthesis fails and throws.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' The check runs before this concatenation, so only text that matched the pattern
            ' reaches the SQL.
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSetSort = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetDataSetSort, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Like GetDataSet, but a String parameter value is compared with LIKE, so callers can pass SQL
    ''' wildcards. A Guid or other non-string value still uses equality.
    ''' </summary>
    Public Shared Function GetDataSetLike( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    ' The choice depends on the runtime type of Value, not on the parameter's
                    ' SqlDbType. A Nothing or DBNull value is not a String and therefore gets "=".
                    If TypeOf (sqlParameter.Value) Is String Then
                        ' "@WeldBatchName" with value "Batch%" gives "[WeldBatchName] LIKE
                        ' @WeldBatchName", which matches every name beginning with "Batch". A
                        ' value with no wildcard matches like equality.
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] LIKE " & sqlParameter.ParameterName)
                    Else
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] = " & sqlParameter.ParameterName)
                    End If
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSetLike = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetDataSetLike, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Combines GetDataSetLike's filtering, with LIKE for String values and = otherwise, with the
    ''' same checked ORDER BY as GetDataSetSort.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    If TypeOf (sqlParameter.Value) Is String Then
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] LIKE " & sqlParameter.ParameterName)
                    Else
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] = " & sqlParameter.ParameterName)
                    End If
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            ' Validated after the WHERE clause is built but before it is appended or a connection
            ' opens, so a bad sort expression costs no database round trip.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSetLikeSort = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetDataSetLikeSort, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

#End Region

#Region " GetDataSet By Primary Keys "

    ''' <summary>
    ''' Fetches the row with the given primary key into a new dataset, giving zero or one row in
    ''' table "mWeldBatch". The fixed query needs no name checks, and the Guid is bound with
    ''' AddWithValue, so its type is inferred from the value.
    ''' </summary>
    Public Shared Overloads Function GetDataSet( _
        ByVal guidWeldBatchID As System.Guid _
        ) As clsDsmWeldBatch

        Try

            Dim strSQL As String = _
                "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
                & " WHERE [WeldBatchID] = @WeldBatchID"

            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue _
                        ("@WeldBatchID", guidWeldBatchID)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSet = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetDataSet, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Primary-key lookup with an ORDER BY. With at most one row returned the sort has no visible
    ''' effect, but strOrderBy is still validated and an invalid one throws.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal guidWeldBatchID As System.Guid _
        ) As clsDsmWeldBatch

        Try

            ' Uses the same pattern as the other Sort methods. Here validation comes first because
            ' strOrderBy is concatenated directly into the SQL declaration that follows.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strSQL As String = _
                "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
                & " WHERE [WeldBatchID] = @WeldBatchID ORDER BY " & strOrderBy

            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue _
                        ("@WeldBatchID", guidWeldBatchID)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetDataSetSort = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetDataSetSort, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataSet: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

#End Region

#Region " Get Dataset By Unique Column "

#End Region

#Region " GetRecords "

    ''' <summary>
    ''' Runs the same primary-key query as GetDataSet(Guid) and returns the same zero-or-one-row
    ''' dataset. It differs only in the method name used in its error message.
    ''' </summary>
    Public Shared Function GetRecord( _
        ByVal guidWeldBatchID As System.Guid _
        ) As clsDsmWeldBatch

        Try

            Dim strSQL As String = _
                "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]" _
                & " WHERE [WeldBatchID] = @WeldBatchID"

            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddWithValue _
                        ("@WeldBatchID", guidWeldBatchID)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetRecord = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetRecord, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetRecord: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Same equality filter as GetDataSet with parameters. The result can hold many rows, since
    ''' nothing here limits it to one.
    ''' </summary>
    Public Shared Function GetRecord _
        (ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                        & "] = " & sqlParameter.ParameterName)
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetRecord = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetRecord, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetRecord: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

    ''' <summary>
    ''' Same LIKE-for-strings filter as GetDataSetLike. It too can return several rows, because a
    ''' wildcard pattern may match more than one name.
    ''' </summary>
    Public Shared Function GetRecordLike _
        (ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDsmWeldBatch

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    If TypeOf (sqlParameter.Value) Is String Then
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] LIKE " & sqlParameter.ParameterName)
                    Else
                        alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                            & "] = " & sqlParameter.ParameterName)
                    End If
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            Using sqlConnection As New SqlClient.SqlConnection _
                (mdlDeclaration.g_strConnectionString)
                sqlConnection.Open()
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
                    sqlCommand.Parameters.AddRange(aspParams)
                    Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                        GetRecordLike = New clsDsmWeldBatch
                        sqlDataAdapter.Fill(GetRecordLike, "mWeldBatch")
                    End Using
                End Using
                sqlConnection.Close()
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetRecord: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

    End Function

#End Region

#Region " GetDataRows "

    ''' <summary>
    ''' Returns the first row of mWeldBatch as a typed row, or Nothing when the table is empty. The
    ''' query has no ORDER BY, so which row comes first is left to the server.
    ''' </summary>
    Public Shared Overloads Function GetDataRow _
        (ByVal scConnection As SqlClient.SqlConnection _
        ) As clsDBmWeldBatch.clsDrmWeldBatch

        ' Starts as Nothing so an empty result returns Nothing rather than throwing.
        Dim drmWeldBatch As clsDBmWeldBatch.clsDrmWeldBatch = Nothing

        Try

            Dim strSQL As String = _
                "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            ' Uses the caller's connection and never opens or closes it here. SqlDataAdapter.Fill
            ' opens a closed connection and closes it afterwards, but leaves an already open one
            ' open, so the caller's connection state is preserved.
            Using sqlCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                    Using dtmWeldBatch As New clsDtmWeldBatch
                        sqlDataAdapter.Fill(dtmWeldBatch)
                        ' Only the first filled row is kept. Any further rows are read from the
                        ' server but discarded.
                        If dtmWeldBatch.Rows.Count > 0 Then
                            drmWeldBatch = dtmWeldBatch.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataRow: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

        Return drmWeldBatch

    End Function

    ''' <summary>
    ''' Returns the first row matching all parameters by equality on the caller's connection, or
    ''' Nothing if none match. The filter is built with the same '@' rule and AND joining as
    ''' GetDataSet.
    ''' </summary>
    Public Shared Overloads Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDBmWeldBatch.clsDrmWeldBatch

        Dim drmWeldBatch As clsDBmWeldBatch.clsDrmWeldBatch = Nothing

        Try

            Dim alstrParameters As New List(Of String)
            Dim strSQL As String = "SELECT [WeldBatchID], [WeldBatchName] FROM [mWeldBatch]"

            For Each sqlParameter As SqlClient.SqlParameter In aspParams
                If Not sqlParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " _
                        & sqlParameter.ParameterName)
                Else
                    alstrParameters.Add("[" & sqlParameter.ParameterName.Trim("@") _
                        & "] = " & sqlParameter.ParameterName)
                End If
            Next
            If alstrParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " _
                    & Join(alstrParameters.ToArray, " AND ")
            End If
            ' Runs on scConnection and opens no connection of its own, unlike the dataset methods,
            ' so several calls can share one connection chosen by the caller.
            Using sqlCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                sqlCommand.Parameters.AddRange(aspParams)
                Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
                    Using dtmWeldBatch As New clsDtmWeldBatch
                        sqlDataAdapter.Fill(dtmWeldBatch)
                        ' When the parameters match several rows, only the first is returned, and
                        ' without an ORDER BY that choice is up to the server.
                        If dtmWeldBatch.Rows.Count > 0 Then
                            drmWeldBatch = dtmWeldBatch.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException _
                ("clsDBmWeldBatch.GetDataRow: Error retrieving data from table """ _
                & "mWeldBatch" & """: " & Exc.Message, Exc)
        End Try

        ' Reached only when no exception was thrown; it holds either the first matching row or
        ' Nothing.
        Return drmWeldBatch

    End Function

#End Region

#End Region

End Class

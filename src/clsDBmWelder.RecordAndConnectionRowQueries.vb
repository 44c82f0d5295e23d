' Reads the mWelder table (columns WelderID and WelderName) into typed ADO.NET containers: a whole
' dataset, a single row, or a table. The methods that return a dataset open and close their own
' connection from g_strConnectionString. The row and table methods run their command on a
' connection the caller passes in and leave that connection's lifetime to the caller. The filtered
' variants turn each SqlParameter into a WHERE term on the column named like the parameter, using
' LIKE or equality and joining terms with AND, and then bind those same parameter objects to the
' command. Every method rethrows ThreadAbortException unchanged and wraps any other error in an
' ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBmWelder

#Region "Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() as SqlParameter) As clsDsmWelder"
    ''' <summary>
    ''' Returns a new dataset whose mWelder table holds the rows matching every parameter. String
    ''' values are compared with LIKE and all other values with equality, and with no parameters
    ''' every row is returned.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                ' Names must start with '@' because one name serves both as the SQL placeholder
                ' and, once stripped, as the column name. This throw happens inside the Try, so
                ' the caller receives it wrapped in the outer ApplicationException.
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    ' The choice depends on the runtime type of Value. A String gives a LIKE term,
                    ' so the caller supplies the wildcards: "@WelderName" with value "Sm%" gives
                    ' "[WelderName] LIKE @WelderName" and matches names beginning with Sm. A Guid
                    ' under "@WelderID" gives "[WelderID] = @WelderID".
                    If TypeOf (prm.Value) Is String Then
                        ' Trim("@"c) removes '@' from both ends, leaving the bare column name
                        ' inside the brackets. The parameter name itself becomes part of the SQL
                        ' text, while only the value travels as a bound parameter.
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
                    Else
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                    End If
                End If
            Next
            ' With an empty ParamArray no WHERE is added and the query returns the whole table.
            ' Two parameters give, for example, " WHERE [WelderID] = @WelderID AND [WelderName]
            ' LIKE @WelderName".
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            ' Each call opens its own connection from the shared connection string, so no
            ' connection or transaction held by the caller takes part in this query.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter objects are attached directly, so they must not
                    ' already belong to another command's parameter collection, or ADO.NET throws.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLike = New clsDsmWelder()
                        ' Assigning to the function name first makes the new dataset the return
                        ' value, and Fill then loads the query result into its table named
                        ' mWelder.
                        daAdapter.Fill(GetDataSetLike, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            ' The message is a fixed method label and the quoted table name followed by the
            ' provider's message. The original exception stays as InnerException, so its stack
            ' trace is not lost.
            Throw New ApplicationException("clsDBmWelder.GetDataSet" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

#Region "Public Shared Function GetDataSetLikeSort(ByVal strOrderBy as String, ByVal ParamArray aspParams() as SqlParameter) As clsDsmWelder"
    ''' <summary>
    ''' Builds the same filter as GetDataSetLike and appends an ORDER BY after the WHERE clause.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    If TypeOf (prm.Value) Is String Then
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
                    Else
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                    End If
                End If
            Next
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            ' strOrderBy is inserted verbatim as SQL text, not as a parameter, so it must be a
            ' valid sort list such as "[WelderName] DESC". An empty or Nothing value leaves "ORDER
            ' BY" with nothing after it, the query fails, and the failure surfaces as
            ' ApplicationException.
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New clsDsmWelder()
                        daAdapter.Fill(GetDataSetLikeSort, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

#Region "Public Shared Function GetDataSet(ByVal guidWelderID as Guid) As clsDsmWelder"
    ''' <summary>
    ''' Loads the rows whose WelderID equals the given Guid into a new dataset. A Guid with no match
    ''' returns a dataset whose mWelder table is empty, not Nothing.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal guidWelderID As Guid) As clsDsmWelder
        Try
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the parameter type from the Guid value, so the parameter
                    ' is sent as uniqueidentifier.
                    scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New clsDsmWelder()
                        daAdapter.Fill(GetDataSet, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region
#Region "Public Shared Function GetDataSetSort(ByVal strOrderBy as String, ByVal guidWelderID as Guid) As clsDsmWelder"
    ''' <summary>
    ''' Works like GetDataSet but sorts the result. Because the filter is on WelderID, strOrderBy
    ''' only changes the order among rows sharing that ID.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidWelderID As Guid) As clsDsmWelder
        Try
            ' The sort text comes after the WHERE clause and is concatenated unchanged, so the
            ' same rules as in GetDataSetLikeSort apply to it.
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New clsDsmWelder()
                        daAdapter.Fill(GetDataSetSort, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataSet" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

#Region "Public Shared Function GetRecord(ByVal guidWelderID as Guid) As clsDsmWelder"
    ''' <summary>
    ''' Runs the same query and returns the same shape as GetDataSet(Guid); only the label in its
    ''' error message differs.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidWelderID As Guid) As clsDsmWelder
        Try
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New clsDsmWelder()
                        daAdapter.Fill(GetRecord, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetRecord" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

#Region "Public Shared Function GetRecord(ByVal ParamArray aspParams() as SqlParameter) As clsDsmWelder"
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                End If
            Next
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New clsDsmWelder()
                        daAdapter.Fill(GetRecord, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetRecord" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region
#Region "Public Shared Function GetRecordLike(ByVal ParamArray aspParams() as SqlParameter) As clsDsmWelder"
    ''' <summary>
    ''' Uses the same filter rules and returns the same result as GetDataSetLike; only the label in
    ''' its error message differs.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelder
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    If TypeOf (prm.Value) Is String Then
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
                    Else
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                    End If
                End If
            Next
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(scCommand)
                        GetRecordLike = New clsDsmWelder()
                        daAdapter.Fill(GetRecordLike, "mWelder")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetRecord" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

#Region "Public Shared Function GetDataRow(ByVal scConnection as SqlConnection) As clsDrmWelder"
    ''' <summary>
    ''' Returns the first row of an unfiltered query on the caller's connection, or Nothing if the
    ''' table is empty. Without ORDER BY, the server decides which row comes first.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrmWelder
        Dim drmRow As clsDrmWelder = Nothing
        Try
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            ' The command uses the caller's connection. SqlDataAdapter.Fill opens it if it is
            ' closed and closes it again afterwards, and leaves an already open connection open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtmTable As New clsDtmWelder
                        daAdapter.Fill(dtmTable)
                        ' Only the count is checked, so a query returning several rows still
                        ' yields just the first one and the rest are discarded.
                        If dtmTable.Rows.Count > 0 Then
                            drmRow = DirectCast(dtmTable.Rows(0), clsDrmWelder)
                        End If
                    End Using
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
        Return drmRow
    End Function

#End Region

#Region "Public Shared Function GetDataRow(ByVal scConnection as SqlConnection, ByVal ParamArray aspParams() as SqlParameter) As clsDrmWelder"
    ''' <summary>
    ''' Applies equality on every parameter, as GetRecord does, and returns only the first matching
    ''' row, or Nothing when none matches.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelder
        Dim drmRow As clsDrmWelder = Nothing
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    ' String values here also use "=", so a value such as "Sm%" is matched
                    ' literally rather than as a pattern.
                    aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                End If
            Next
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtmWelder
                        daAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drmRow = DirectCast(dtTable.Rows(0), clsDrmWelder)
                        End If
                    End Using
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
        Return drmRow
    End Function

#End Region
#Region "Public Shared Function GetDataRowLike(ByVal scConnection as SqlConnection, ByVal ParamArray aspParams() as SqlParameter) As clsDrmWelder"
    ''' <summary>
    ''' LIKE-capable form of the row lookup: string values become LIKE terms and others become
    ''' equality. It returns the first match or Nothing.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrmWelder
        Dim drmRow As clsDrmWelder = Nothing
        Try
            Dim aspWhereClause As New List(Of String)
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            For Each prm As SqlParameter In aspParams
                If Not prm.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prm.ParameterName)
                Else
                    ' Same type test as the dataset methods, so a wildcard in a string value can
                    ' match many rows, of which only the first is returned.
                    If TypeOf (prm.Value) Is String Then
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] LIKE " & prm.ParameterName)
                    Else
                        aspWhereClause.Add("[" & prm.ParameterName.Trim("@"c) & "] = " & prm.ParameterName)
                    End If
                End If
            Next
            If aspWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aspWhereClause.ToArray, " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New clsDtmWelder
                        daAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drmRow = DirectCast(dtTable.Rows(0), clsDrmWelder)
                        End If
                    End Using
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
        Return drmRow
    End Function

#End Region

#Region "Public Shared Function GetDataRow(ByVal scConnection as SqlConnection, ByVal guidWelderID as Guid) As clsDrmWelder"
    ''' <summary>
    ''' Looks up one row by WelderID on the caller's connection. A Guid with no match gives Nothing,
    ''' so callers must test for it before reading columns.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidWelderID As Guid) As clsDrmWelder
        Dim drmRow As clsDrmWelder = Nothing
        Try
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder] WHERE [WelderID] = @WelderID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@WelderID", guidWelderID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtmTable As New clsDtmWelder
                        daAdapter.Fill(dtmTable)
                        If dtmTable.Rows.Count > 0 Then
                            drmRow = DirectCast(dtmTable.Rows(0), clsDrmWelder)
                        End If
                    End Using
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataRow" & ": " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
        Return drmRow
    End Function

#End Region

#Region "Public Shared Function GetDataTable(ByVal scConnection as SqlConnection) As clsDtmWelder"
    ''' <summary>
    ''' Fills a new typed table with every mWelder row using the caller's connection, in whatever
    ''' order the server returns them. An empty source table yields an empty typed table, not
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDtmWelder
        Try
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDtmWelder()
                    ' Fill without a table name loads directly into the typed table created on the
                    ' previous line, which becomes the return value.
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function
#End Region

#Region "Public Shared Function GetDataTableSort(ByVal strOrderBy as String, ByVal scConnection as SqlConnection) As clsDtmWelder"
    ''' <summary>
    ''' Returns every mWelder row as a typed table, ordered by the caller's sort text, using the
    ''' caller's connection.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDtmWelder
        Try
            ' There is no WHERE clause here, so strOrderBy follows the FROM directly. It is still
            ' raw SQL text and must name existing columns, or the query fails and is wrapped
            ' below.
            Dim strSQL As String = "SELECT [WelderID], [WelderName] FROM [mWelder] ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDtmWelder()
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex1 As ThreadAbortException
            Throw
        Catch ex1 As Exception
            Throw New ApplicationException("clsDBmWelder.GetDataTable: " & "Error retrieving data from table " & ControlChars.Quote & "mWelder" & ControlChars.Quote & ": " & ex1.Message, ex1)
        End Try
    End Function

#End Region

End Class

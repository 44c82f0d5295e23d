Partial Friend NotInheritable Class clsDBzDPSVersion

#Region "Methods - Retrieval - DataSet - zDPSVersion"

    ''' <summary>
    ''' Fills a DataSet with every loosely matched record from "zDPSVersion" by order
    ''' </summary>
    ''' <param name="strOrderBy">Order By field</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <returns>DataSet filled with records from query</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion
        Try
            ' Each entry is one condition, and they are joined with AND.
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Each parameter name becomes the column name in the SQL text, so it must be '@'
                ' followed by a column of zDPSVersion. For example, @DPSVersionName yields
                ' "[DPSVersionName] LIKE @DPSVersionName". This exception is thrown inside the
                ' Try, so callers receive it as the InnerException of the wrapping
                ' ApplicationException.
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values get LIKE. The caller puts any % or _ wildcards in the value
                ' itself, and a string without them matches as equality. Numbers, Booleans and
                ' DBNull fall through to "=".
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull value here gives "= @name", which matches no row while ANSI_NULLS
                    ' is on. A parameter whose Value is Nothing is sent without a value, and the
                    ' query fails.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters the WHERE clause is left out and every record is returned. With
            ' several, all conditions must match.
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            ' CheckOrderBy throws while the text is still being built, so a rejected clause never
            ' reaches the server. Its exception is wrapped like any other.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' A SqlParameter can belong to only one parameter collection, so the objects added
                ' here cannot be passed into another call while still attached. Build fresh ones
                ' for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    ' Fill opens the connection if it is closed and closes it again afterwards; an
                    ' open connection is left open. The source table name selects which table of
                    ' the data set receives the rows, and a name not present in it adds a new
                    ' table.
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    ' Returning inside the Using blocks disposes the command and adapter, but not
                    ' the data set handed back.
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet with every record from "zDPSVersion" matching intDPSVersionID
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="intDPSVersionID">[DPSVersionID]</param>
    ''' <remarks>
    ''' * Warning! Does not ensure a Primery Key value for intDPSVersionID, *
    ''' * and so may result in the retrieval of more than one record.       *
    ''' </remarks>
    Public Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal intDPSVersionID As Integer) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            ' This command sets no transaction, so it cannot run on a connection with a pending
            ' local transaction. The DataRow and DataTable methods take one for that case.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet with every record from "zDPSVersion" matching intDPSVersionID by order
    ''' </summary>
    ''' <param name="strOrderBy">Order By field</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="intDPSVersionID">[DPSVersionID]</param>
    ''' <remarks>
    ''' * Warning! Does not ensure a Primery Key value for intDPSVersionID, *
    ''' * and so may result in the retrieval of more than one record.       *
    ''' </remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intDPSVersionID As Integer) As clsDszDPSVersion
        Try
            ' The sort applies only to rows matching the ID, and CheckOrderBy runs before the
            ' command is created.
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID" & _
                                   " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet with an exact matched record from "zDPSVersion"
    ''' </summary>
    '''<param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="intDPSVersionID">[DPSVersionID]</param>
    ''' <remarks></remarks>
    Public Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal intDPSVersionID As Integer) As clsDszDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' With no matching ID the data set comes back with an empty table rather than
                ' Nothing.
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet with an exact matched record from "zDPSVersion"
    ''' </summary>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <remarks></remarks>
    Public Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Matching here is always by "=", string values included, so a value holding % or
                ' _ is compared literally.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters every record is returned, even though the method is named for a
            ' single record.
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataSet with an loosely matched record from "zDPSVersion"
    ''' </summary>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <remarks></remarks>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE, so a pattern can return several records in the data set.
                ' Other values compare with "=".
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' An empty parameter list drops the WHERE clause, and all records are returned.
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDszDPSVersion
                    sdaAdapter.Fill(dsDataSet, "zDPSVersion")
                    Return dsDataSet
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

#End Region

#Region "Methods - Retrieval - DataRow - zDPSVersion"

    ''' <summary>
    ''' Returns a clsDBzDPSVersion.clsDrzDPSVersion filled with the first record from the zDPSVersion table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <returns>A single data row</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrzDPSVersion
        Dim drDataTableRow As clsDrzDPSVersion = Nothing

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Passing Nothing for stTransaction works only when the connection has no pending
            ' local transaction; otherwise the command must carry that transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtzDPSVersion
                        sdaAdapter.Fill(dtDataTable)
                        ' With no ORDER BY, which record comes first is decided by SQL Server and
                        ' may differ between calls. When no record exists the result stays
                        ' Nothing. The cast requires the table to create clsDrzDPSVersion rows;
                        ' otherwise an InvalidCastException surfaces wrapped in an
                        ' ApplicationException.
                        If dtDataTable.Rows.Count > 0 Then drDataTableRow = CType(dtDataTable.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try

        ' Callers must test for Nothing before using the row.
        Return drDataTableRow
    End Function

    ''' <summary>
    ''' Returns a clsDBzDPSVersion.clsDrzDPSVersion filled with the first exact matched record from the zDPSVersion table
    ''' </summary>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <returns>A single data row</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrzDPSVersion
        Dim drDataTableRow As clsDrzDPSVersion = Nothing

        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Every value compares with "=", so a DBNull value matches no row while ANSI_NULLS
                ' is on, and the result is Nothing.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtzDPSVersion
                        sdaAdapter.Fill(dtDataTable)
                        ' When several records match, the first one returned is kept, in no
                        ' guaranteed order. When none match, the result is Nothing.
                        If dtDataTable.Rows.Count > 0 Then drDataTableRow = CType(dtDataTable.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try

        Return drDataTableRow
    End Function

    ''' <summary>
    ''' Returns a clsDBzDPSVersion.clsDrzDPSVersion filled with the first loosely matched record from the zDPSVersion table
    ''' </summary>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <returns>A single data row</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrzDPSVersion
        Dim drDataTableRow As clsDrzDPSVersion = Nothing

        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    ' String values are matched with LIKE, so wildcards in the value can widen the
                    ' match before the first row is taken.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtzDPSVersion
                        sdaAdapter.Fill(dtDataTable)
                        ' The other matching rows are discarded along with the table.
                        If dtDataTable.Rows.Count > 0 Then drDataTableRow = CType(dtDataTable.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try

        Return drDataTableRow
    End Function

    ''' <summary>
    ''' Returns a clsDBzDPSVersion.clsDrzDPSVersion filled with the first exact matched record from the zDPSVersion table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <param name="intDPSVersionID">[DPSVersionID]</param>
    ''' <remarks>
    ''' * Warning! Does not ensure a Primery Key value for intDPSVersionID, *
    ''' * and so may result in the retrieval of more than one record.       *
    ''' </remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intDPSVersionID As Integer) As clsDrzDPSVersion
        Dim drDataTableRow As clsDrzDPSVersion = Nothing

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE [DPSVersionID] = @DPSVersionID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue with an Integer sends the value as SQL int.
                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtDataTable As New clsDtzDPSVersion
                        sdaAdapter.Fill(dtDataTable)
                        ' If the ID occurs more than once, only the first row SQL Server returns
                        ' is kept.
                        If dtDataTable.Rows.Count > 0 Then drDataTableRow = CType(dtDataTable.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try

        Return drDataTableRow
    End Function

#End Region

#Region "Methods - Retrieval - DataTable - zDPSVersion"

    ''' <summary>
    ''' Fills a clsDBzDPSVersion.clsDtzDPSVersion with every record from the zDPSVersion table
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <remarks></remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtzDPSVersion
        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtzDPSVersion
                    ' When the table holds no records, this is an empty table, never Nothing.
                    sdaAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a clsDBzDPSVersion.clsDtzDPSVersion with every record from the zDPSVersion table by order
    ''' </summary>
    ''' <param name="strOrderBy">Order By field</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <remarks></remarks>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDtzDPSVersion
        Try
            ' The sort is done by SQL Server; Fill adds rows to the table in the order they are
            ' returned.
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]" & _
                                   " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtzDPSVersion
                    sdaAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Fills a clsDBzDPSVersion.clsDtzDPSVersion with every exact matched record from the zDPSVersion table
    ''' </summary>
    ''' <param name="aspParams">Multiple SqlParameter objects (must have valid .ParameterName property)</param>
    ''' <param name="scConnection">A valid SqlConnection object</param>
    ''' <param name="stTransaction">A valid SqlTransaction object</param>
    ''' <remarks></remarks>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDtzDPSVersion
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' As in GetRecord, all values compare with "=", and no parameters means every
                ' record.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Dim dtDataTable As New clsDtzDPSVersion
                    sdaAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using
        Catch exError As Threading.ThreadAbortException
            ' Do not trap Abort if being caused by Response.Redirect
            Throw
        Catch exError As Exception
            ' Throw DAL error
            Throw New ApplicationException("clsDBzDPSVersion.GetDataTable: Error retrieving data from table ""zDPSVersion"": " & exError.Message, exError)
        End Try
    End Function

#End Region

#Region "Methods - Helpers"

    ''' <summary>
    ''' Ensures an Order By clause holds only column names, each optionally followed by ASC or DESC
    ''' </summary>
    ''' <param name="strOrderBy">Order By field</param>
    ''' <returns>The checked Order By clause</returns>
    ''' <remarks></remarks>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The pattern accepts one or more comma-separated column names, each optionally in
        ' brackets and optionally followed by ASC or DESC in any case. For example,
        ' "DPSVersionName desc, [IsActive]" passes, while "DPSVersionName + 1" or an empty string
        ' fails. Nothing also throws. The string is returned unchanged, surrounding spaces
        ' included.
        If strOrderBy Is Nothing OrElse Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*\[?\w+\]?(\s+(ASC|DESC))?\s*(,\s*\[?\w+\]?(\s+(ASC|DESC))?\s*)*$", Text.RegularExpressions.RegexOptions.IgnoreCase) Then _
            Throw New ApplicationException("Invalid Order By clause: " & strOrderBy)
        Return strOrderBy
    End Function

#End Region

End Class

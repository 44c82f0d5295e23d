Partial Friend NotInheritable Class clsDBzConfiguration

#Region "Methods - Table Level"

#Region "Get Data"

#Region "Get Dataset"

#Region "Get All"

    ''' <summary>
    ''' Retrieves all records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDszConfiguration

        ' The ThreadAbortException clause must stay ahead of the general one, or an abort would be
        ' wrapped like any other error. Every other failure, such as an unusable connection or a
        ' SQL error, reaches the caller as an ApplicationException with the original kept as
        ' InnerException.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    ' Fill opens the connection if it is closed and closes it again afterwards; an
                    ' already open connection is left open. The table name passed here must match
                    ' the table name in clsDszConfiguration, otherwise Fill creates a separate
                    ' untyped table under that name. An empty table gives an empty dataset, never
                    ' Nothing.
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves all records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">SQL ORDER BY expression</param>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection) As clsDszConfiguration

        ' The sort text cannot be sent as a parameter, so CheckOrderByKnownColumns validates it before it is
        ' joined into the SQL. An invalid expression throws before any command is created and
        ' reaches the caller wrapped by the general catch below.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' Each parameter becomes one equality test on the column named by its parameter name
        ' without the "@", and the tests are joined with AND. For example @LogoPath and
        ' @SyncScopeName give "WHERE [LogoPath] = @LogoPath AND [SyncScopeName] = @SyncScopeName".
        ' An empty parameter array adds no WHERE clause and returns every row. The parameter
        ' objects are added to this command's collection, and a SqlParameter can belong to only
        ' one collection, so each call needs its own instances.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'Add where string
                asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">SQL ORDER BY expression</param>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' Same filtering as the unsorted parameter overload. The ORDER BY is appended only after
        ' the WHERE clause has been added, because SQL Server requires that order. With no
        ' parameters this sorts the whole table.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'Add where string
                asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Add order by clause
            strSQL &= " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Get Like"

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' A String value is compared with LIKE, so % and _ in it act as wildcards and [ starts a
        ' character set. A string without them matches much like equality. Any other value,
        ' including DBNull, uses =, and under the default ANSI_NULLS setting = against NULL
        ' matches no rows.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'If value is a string then use LIKE operator
                If TypeOf spParam.Value Is String Then

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">SQL ORDER BY expression</param>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' Combines the LIKE-or-equals filtering of GetDataSetLike with a checked ORDER BY appended
        ' after the WHERE clause. The sort expression is validated only after all parameter names
        ' have passed their "@" check.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'If value is a string then use LIKE operator
                If TypeOf spParam.Value Is String Then

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Add order by clause
            strSQL &= " ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Get Recordset"

    ''' <summary>
    ''' Retrieves single matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="guidConfigID">Key</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal guidConfigID As System.Guid) As clsDszConfiguration

        ' AddWithValue sends the Guid as a uniqueidentifier parameter. A key with no row gives a
        ' dataset with an empty table, not Nothing.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves single matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="strOrderBy">SQL ORDER BY expression</param>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="guidConfigID">Key</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal guidConfigID As System.Guid) As clsDszConfiguration

        ' The filter keeps only rows with the given ConfigID, so the sort can only change the
        ' result when more than one row has that key.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID ORDER BY " & CheckOrderByKnownColumns(strOrderBy)

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataSet: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves single matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="guidConfigID">Key</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal guidConfigID As System.Guid) As clsDszConfiguration

        ' Same query and result as the GetDataSet overload that takes a Guid. Only the method name
        ' in the error message differs.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration] WHERE [ConfigID] = @ConfigID"

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddWithValue("@ConfigID", guidConfigID)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' Returns every matching row, not only the first; an empty parameter array returns the
        ' whole table. Apart from the method name in the error message, it behaves the same as the
        ' GetDataSet parameter overload.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'Add where string
                asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves matching records in zConfiguration table as a dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <param name="aspParams">Array of SQL parameters</param>
    ''' <returns>clsDszConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszConfiguration

        ' Apart from the method name in the error message, this behaves the same as
        ' GetDataSetLike, including the LIKE-or-equals choice made from the type of each
        ' parameter's Value.
        Try
            'Initialise SQL string builder
            Dim asWhereClauses As New List(Of String)

            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Loop through parameters
            For Each spParam As SqlClient.SqlParameter In aspParams

                'If parameter name does not start with "@"

                If Not spParam.ParameterName.StartsWith("@") Then

                    'Throw exception
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                End If

                'If value is a string then use LIKE operator
                If TypeOf spParam.Value Is String Then

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    'Add where string
                    asWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            'Add where clause to sql string if required
            If asWhereClauses.Count > 0 Then strSQL &= " WHERE " & Join(asWhereClauses.ToArray, " AND ")

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                'Add parameters
                scCommand.Parameters.AddRange(aspParams)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Fill dataset 
                    Dim dsDataset As New clsDszConfiguration
                    sdaAdapter.Fill(dsDataset, "zConfiguration")

                    'Return dataset
                    Return dsDataset

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetRecord: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#End Region

#Region "Get DataRow"

    ''' <summary>
    ''' Retrieves the first record in zConfiguration table as a datarow. Returns Nothing if no data found.
    ''' </summary>
    ''' <param name="scConnection">SQL Connection</param>
    ''' <returns>clsDrzConfiguration containing the records within the database mapping to zConfiguration table structure</returns>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) As clsDrzConfiguration

        'Initialise DataRow
        Dim drDataRow As clsDrzConfiguration = Nothing

        ' The command carries stTransaction because SqlClient refuses to run a command on a
        ' connection with a pending local transaction unless the command is given that
        ' transaction. Nothing is accepted when no transaction is open. The query has no ORDER BY,
        ' so when the table holds several rows, which one comes back first is up to the server. An
        ' empty table returns Nothing.
        Try
            'Initialise SQL string
            Dim strSQL As String = "SELECT [ConfigID], [DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath] FROM [zConfiguration]"

            'Create SQL command object
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                'Create SQL data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    'Create the datatable
                    Using dtDataTable As New clsDtzConfiguration

                        'Fill datatable
                        sdaAdapter.Fill(dtDataTable)

                        'Check the datatable contains a row
                        If dtDataTable.Rows.Count > 0 Then

                            'Return DataRow
                            drDataRow = DirectCast(dtDataTable.Rows(0), clsDrzConfiguration)

                        End If

                    End Using

                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            'Throw to allow thread to be aborted

            Throw

        Catch ex As Exception

            'Throw new exception type
            Throw New ApplicationException("clsDBzConfiguration.GetDataRow: Error retrieving data from table ""zConfiguration"": " & ex.Message, ex)

        End Try

        'Return DataRow
        Return drDataRow

    End Function

#End Region

#End Region

#Region "Order By Check"

    'Columns that may be used in an ORDER BY expression
    Private Shared ReadOnly astrOrderByColumns() As String = {"ConfigID", "DPSVersionID", "MenuConfigID", "LocalSQLConnection", "HQSQLConnection", "WebServiceURI", "WebServiceUser", "WebServicePass", "SyncScopeName", "SyncScopeTableNames", "SyncReScopeTableNames", "LogoPath"}

    ''' <summary>
    ''' Checks that an ORDER BY expression only names columns of the zConfiguration table, each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">SQL ORDER BY expression</param>
    ''' <returns>The unchanged ORDER BY expression</returns>
    Private Shared Function CheckOrderByKnownColumns(ByVal strOrderBy As String) As String

        ' If(strOrderBy, "") turns Nothing into an empty string, but splitting that still gives
        ' one empty item. An empty item has no words and fails the check below, so Nothing, "" and
        ' a trailing or doubled comma all throw instead of leaving a bare ORDER BY in the SQL.
        For Each strItem As String In If(strOrderBy, "").Split(","c)

            ' Only spaces and tabs separate a column name from its direction. RemoveEmptyEntries
            ' lets runs of them through, as in "LogoPath   DESC". A line break inside an item does
            ' not split it, so the joined text is not a listed column and the item is rejected.
            Dim astrWords() As String = strItem.Trim.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

            ' Each comma-separated item must be one column name from astrOrderByColumns,
            ' optionally followed by ASC or DESC. Names are compared case-insensitively, with
            ' square brackets trimmed from their ends. For example "LogoPath DESC, [ConfigID]"
            ' passes, while "LogoPath DESC NULLS" (three words), "LEN(LogoPath)" and "1" are all
            ' rejected. Any single bad item rejects the whole expression.
            If astrWords.Length < 1 OrElse astrWords.Length > 2 _
                OrElse Not astrOrderByColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
                OrElse (astrWords.Length = 2 AndAlso Not String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then

                'Throw exception
                Throw New ApplicationException("Invalid ORDER BY expression: " & strOrderBy)

            End If

        Next

        ' The caller's text is returned as given rather than rebuilt from the checked words. Its
        ' spacing, brackets and letter case go into the SQL unchanged once every item has passed.
        Return strOrderBy

    End Function

#End Region

#End Region


End Class

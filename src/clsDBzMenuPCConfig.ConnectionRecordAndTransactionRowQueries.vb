Imports System.Text.RegularExpressions
Imports DigitalPilingSystem.clsDBzMenuPCConfig

Partial Friend NotInheritable Class clsDBzMenuPCConfig
#Region "Select Queries"

#Region "Select Datasets"

#Region "GetDataSet"

#Region "All Fields"

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects, using the
    ''' supplied sql parameters to filter the data. The field to sort the results by is supplied as a parameter, and all
    ''' available fields in the table are returned.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the name of the field to sort the data by.</param>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDszMenuPCConfig
        ' -- Holds field names
        Dim astrFieldNames As New List(Of String)

        ' The parameter name, minus its '@', is used as the column name, so each parameter must be
        ' named "@" plus an exact column name (e.g. "@MenuName"). A name without '@' throws before
        ' any SQL runs. Passing Nothing instead of an array makes the For Each fail. All errors
        ' except thread aborts come back wrapped in an ApplicationException naming the table.
        Try

#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Add the fieldname to the list
                astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' Every parameter becomes one equality test and the tests are joined with AND. For
                ' example, @MenuName and @IsActive give " WHERE [MenuName] = @MenuName AND
                ' [IsActive] = @IsActive". With no parameters there is no WHERE and the whole
                ' table is read. The WHERE must be appended before the ORDER BY text added next.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

            ' -- And add the ORDER BY clause
            strSQL &= " ORDER BY " & ValidateOrderByClause(strOrderBy)

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' Rows go into the dataset's table named "zMenuPCConfig". If the typed dataset
                    ' names its table differently, Fill adds a separate untyped table instead.
                    ' Fill opens a closed connection and closes it again, and it leaves an open
                    ' one open.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects, using the
    ''' supplied sql parameters to filter the data using a LIKE clause. The results are not sorted and 
    ''' all available fields in the table are returned.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetDataSetLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDszMenuPCConfig
        ' -- Holds field names
        Dim astrFieldNames As New List(Of String)

        ' This overload does not sort, so row order is whatever the server returns. The
        ' parameter-name rules are the same as in the exact-match versions.
        Try


#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Check if the variable is a string
                If TypeOf spParam.Value Is String Then
                    ' String values are compared with LIKE, so % and _ in the value act as
                    ' wildcards (e.g. "Main%" matches every name starting with Main). Values of
                    ' any other type, including DBNull, fall through to "=".
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' -- Add the fieldname to the list
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' For example, @MenuName = "Main%" and @IsActive = True give " WHERE [MenuName]
                ' LIKE @MenuName AND [IsActive] = @IsActive". With no parameters every row is
                ' returned.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' The dataset is created fresh on each call, so results from earlier calls are
                    ' never mixed in.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects, using the
    ''' supplied sql parameters to filter the data using a LIKE clause. The field to sort the results by is supplied as 
    ''' a parameter, and all available fields in the table are returned.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the name of the field to sort the data by.</param>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDszMenuPCConfig
        ' -- Holds field names
        Dim astrFieldNames As New List(Of String)

        ' Same as the LIKE version above, but the sort text is also checked. An invalid sort field
        ' is reported through the same wrapped exception.
        Try

#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Check if the variable is a string
                If TypeOf spParam.Value Is String Then
                    ' The LIKE or "=" choice follows the runtime type of Value, not the
                    ' parameter's declared SqlDbType. A string-typed parameter holding a
                    ' non-string value is compared with "=".
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' -- Add the fieldname to the list
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' The filter goes in before the ORDER BY so the statement stays valid. For
                ' example: "... WHERE [MenuName] LIKE @MenuName ORDER BY MenuName DESC".
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

            ' -- And add the ORDER BY clause
            strSQL &= " ORDER BY " & ValidateOrderByClause(strOrderBy)

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' The server does the sorting. Rows are added to the dataset in the ORDER BY
                    ' sequence.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects with the primary key set.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version uses a precompiled sql string.</remarks>
    Public Shared Overloads Function GetDataSet( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal _
        guidMenuID As Guid) _
    As clsDszMenuPCConfig
        ' The thread-abort clause comes before the general one, so aborts are not wrapped in
        ' ApplicationException like every other error here.
        Try
#Region "SQL"

            ' The SQL is fixed and only the key is sent as a parameter, so there is no name
            ' checking and no string building from caller input.
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig] " & _
                        "WHERE [MenuID] = @MenuID"

#End Region
            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)

                ' -- Add parameters
                scmm.Parameters.AddWithValue("@MenuID", guidMenuID)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' A key with no matching row still returns a dataset, with an empty table
                    ' rather than Nothing.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects with the primary key set.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the name of the field to sort the data by.</param>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version uses a precompiled sql string.</remarks>
    Public Shared Overloads Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal _
        guidMenuID As Guid) _
    As clsDszMenuPCConfig
        ' The key is fixed here and only the sort text comes from the caller. It is checked before
        ' the statement is built.
        Try
#Region "SQL"

            ' Column names cannot be sent as SqlParameters, so the sort text is spliced into the
            ' SQL. It is checked first, and a bad value throws before any command is created.
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig] " & _
                        "WHERE [MenuID] = @MenuID" & _
                        " ORDER BY " & ValidateOrderByClause(strOrderBy)

#End Region
            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)

                ' -- Add parameters
                scmm.Parameters.AddWithValue("@MenuID", guidMenuID)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' The result is filtered by MenuID and sorted by the checked sort text.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataSet: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "GetRecord"

#Region "All Fields"

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects with the primary key set.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version uses a precompiled sql string.</remarks>
    Public Shared Overloads Function GetRecord( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal _
        guidMenuID As Guid) _
    As clsDszMenuPCConfig
        ' This is the same query as the keyed GetDataSet. Only the method name in the wrapped
        ' error message differs.
        Try
#Region "SQL"

            ' The key filter is built into the SQL text and the Guid is passed as @MenuID, so the
            ' placeholder and the parameter name must stay the same.
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig] " & _
                        "WHERE [MenuID] = @MenuID"

#End Region
            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)

                ' -- Add parameters
                scmm.Parameters.AddWithValue("@MenuID", guidMenuID)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' The result is a dataset even for a single key. Callers read the row from the
                    ' table and check for zero rows.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects, using the
    ''' supplied sql parameters to filter the data. The results are not sorted and all
    ''' available fields in the table are returned.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetRecord( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDszMenuPCConfig
        ' -- Holds field names
        Dim astrFieldNames As New List(Of String)

        ' Callers must pass new SqlParameter objects, because a parameter can belong to only one
        ' command's collection at a time.
        Try

#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Add the fieldname to the list
                astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' The filter is exact match only. Strings are compared with "=" here, not LIKE, so
                ' no wildcards apply.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' No ORDER BY is sent, so the row order is not defined.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets an untyped dataset containing a collection of clsDrzMenuPCConfig objects, using the
    ''' supplied sql parameters to filter the data using a LIKE clause. The results are not sorted and 
    ''' all available fields in the table are returned.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>An untyped dataset containing a collection of clsDrzMenuPCConfig objects.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetRecordLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDszMenuPCConfig
        ' -- Holds field names
        Dim astrFieldNames As New List(Of String)

        ' Each parameter must be named "@" plus a column name. String values are matched with LIKE
        ' and everything else with "=".
        Try


#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Check if the variable is a string
                If TypeOf spParam.Value Is String Then
                    ' A string value with no % or _ behaves like an equality test. Wildcards in
                    ' the value widen the match.
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' -- Add the fieldname to the list
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' Conditions are joined with AND, so every supplied filter must hold for a row to
                ' be returned.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new dataset and fill it
                    Dim dsData As New clsDszMenuPCConfig
                    ' No ORDER BY is sent, so the row order is not defined.
                    sdap.Fill(dsData, "zMenuPCConfig")

                    ' -- Return the dataset
                    Return dsData
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetRecord: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#End Region

#Region "Select DataRows"

#Region "GetDataRow"

    ''' <summary>
    ''' Gets the first clsDrzMenuPCConfig row of the table, within the supplied transaction.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="stTransaction">The transaction to run the query in.</param>
    ''' <returns>The first row found, or Nothing if the table is empty.</returns>
    ''' <remarks>This version uses a precompiled sql string.</remarks>
    Public Shared Overloads Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction _
        ) As clsDrzMenuPCConfig
        ' -- Holds the row to return
        Dim drData As clsDrzMenuPCConfig = Nothing

        ' The command is enlisted in stTransaction. On a connection with a pending local
        ' transaction, SqlClient rejects a command that is not given that transaction.
        Try
#Region "SQL"

            ' The whole table is read even though only one row is kept.
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

#End Region
            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new datatable and fill it
                    Using dtData As New clsDtzMenuPCConfig
                        ' Only the first row is kept and any others are discarded. The query has
                        ' no ORDER BY, so which row comes first is not defined.
                        sdap.Fill(dtData)

                        ' -- Take the first row if there is one
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuPCConfig)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try

        ' -- Return the row
        Return drData
    End Function

    ''' <summary>
    ''' Gets the first clsDrzMenuPCConfig row matching the supplied sql parameters, within the supplied transaction.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="stTransaction">The transaction to run the query in.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>The first row found, or Nothing if no row matches.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Overloads Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDrzMenuPCConfig
        ' -- Holds the row to return
        Dim drData As clsDrzMenuPCConfig = Nothing
        ' -- Holds field names
        Dim astrFieldNames As List(Of String)

        ' Errors, including a bad parameter name, come back wrapped in an ApplicationException. In
        ' that case no row is returned, rather than Nothing.
        Try
            ' The list is created on each call, so conditions from an earlier call never reach
            ' this WHERE clause.
            astrFieldNames = New List(Of String)

#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Add the fieldname to the list
                astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' Exact-match conditions are joined with AND, and no parameters means no WHERE.
                ' With several matching rows only the first is returned, in an undefined order.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new datatable and fill it
                    Using dtData As New clsDtzMenuPCConfig
                        ' Fill runs inside the supplied transaction. That transaction's connection
                        ' must already be open.
                        sdap.Fill(dtData)

                        ' -- Take the first row if there is one
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuPCConfig)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try

        ' -- Return the row
        Return drData
    End Function

    ''' <summary>
    ''' Gets the first clsDrzMenuPCConfig row matching the supplied sql parameters using a LIKE clause for
    ''' string values, within the supplied transaction.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="stTransaction">The transaction to run the query in.</param>
    ''' <param name="aspParams">An array of zero or more valid SQLParameters containing the filter
    ''' parameters to apply to the query.</param>
    ''' <returns>The first row found, or Nothing if no row matches.</returns>
    ''' <remarks>This version automatically builds the SQL string based on the supplied parameters.</remarks>
    Public Shared Function GetDataRowLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDrzMenuPCConfig
        ' -- Holds the row to return
        Dim drData As clsDrzMenuPCConfig = Nothing
        ' -- Holds field names
        Dim astrFieldNames As List(Of String)

        ' This is the same as the exact-match GetDataRow, except that string values are matched
        ' with LIKE.
        Try
            ' The list is created on each call, so no earlier conditions carry over.
            astrFieldNames = New List(Of String)

#Region "SQL"

            ' -- Build the sql statement
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig]"

            ' -- Add the field names to a list(of string) - this will be used to build the where clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' -- Check that the parameter name is correct
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' -- Check if the variable is a string
                If TypeOf spParam.Value Is String Then
                    ' A pattern such as "Main%" can match several rows. Only the first one
                    ' returned by the server is kept.
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' -- Add the fieldname to the list
                    astrFieldNames.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' -- Now build the where clause from the default string and the list of settings
            If astrFieldNames.Count > 0 Then
                ' Conditions are joined with AND. With no parameters the first row of the whole
                ' table is returned.
                strSQL &= " WHERE " & Join(astrFieldNames.ToArray(), " AND ")
            End If

#End Region

            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' -- Add the array of parameters to the sql command
                scmm.Parameters.AddRange(aspParams)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new datatable and fill it
                    Using dtData As New clsDtzMenuPCConfig
                        ' Nothing is returned when no row matches. Callers must check for Nothing
                        ' before use.
                        sdap.Fill(dtData)

                        ' -- Take the first row if there is one
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuPCConfig)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try

        ' -- Return the row
        Return drData
    End Function

    ''' <summary>
    ''' Gets the clsDrzMenuPCConfig row with the supplied primary key, within the supplied transaction.
    ''' </summary>
    ''' <param name="scConnection">An open, valid SqlConnection to the database to query against.</param>
    ''' <param name="stTransaction">The transaction to run the query in.</param>
    ''' <returns>The row found, or Nothing if there is none.</returns>
    ''' <remarks>This version uses a precompiled sql string.</remarks>
    Public Shared Overloads Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal _
        guidMenuID As Guid) _
    As clsDrzMenuPCConfig
        ' -- Holds the row to return
        Dim drData As clsDrzMenuPCConfig = Nothing

        ' The lookup runs on the caller's transaction. Any failure is wrapped in an
        ' ApplicationException, while thread aborts pass through unchanged.
        Try
#Region "SQL"

            ' The only caller input is the Guid parameter, so this query needs no name or sort
            ' checking.
            Dim strSQL As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive] " & _
                        "FROM [zMenuPCConfig] " & _
                        "WHERE [MenuID] = @MenuID"

#End Region
            ' -- Create the sql command object - this will be disposed of later on
            Using scmm As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' -- Add parameters
                scmm.Parameters.AddWithValue("@MenuID", guidMenuID)

                ' -- Now create an sql data adapter, and set the sql command as it's select command -
                ' - this will also be disposed of later
                Using sdap As New SqlClient.SqlDataAdapter(scmm)
                    ' -- Create a new datatable and fill it
                    Using dtData As New clsDtzMenuPCConfig
                        ' Only the first row is taken. Nothing is returned when no row has this
                        ' MenuID.
                        sdap.Fill(dtData)

                        ' -- Take the first row if there is one
                        If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuPCConfig)
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' -- Pass thread aborts on unchanged
            Throw
        Catch ex As Exception
            ' -- Rethrow with useful information
            Throw New ApplicationException("clsDBzMenuPCConfig.GetDataRow: Error retrieving data from table ""zMenuPCConfig"": " & ex.Message, ex)
        End Try

        ' -- Return the row
        Return drData
    End Function

#End Region

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Checks that the supplied sort text only names fields of the table, each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the field(s) to sort the data by.</param>
    ''' <returns>The sort text, unchanged.</returns>
    Private Shared Function ValidateOrderByClause(ByVal strOrderBy As String) As String
        ' A Nothing sort text is treated as "", which splits into one empty part that fails the
        ' match. So every sorted overload needs at least one column, and a trailing comma such as
        ' "MenuName," also throws.
        For Each strPart As String In If(strOrderBy, "").Split(","c)
            ' Each comma-separated part is trimmed and must be one of the four column names,
            ' optionally in brackets and optionally followed by ASC or DESC. For example,
            ' "MenuName DESC, IsActive" passes as "MenuName DESC" and "IsActive", while
            ' "MenuName;" or "Other" throws.
            If Not Regex.IsMatch(strPart.Trim(), "^\[?(MenuID|MenuConfigID|MenuName|IsActive)\]?(\s+(ASC|DESC))?$", RegexOptions.IgnoreCase) Then
                ' This is thrown inside the caller's Try, so the caller sees it wrapped in another
                ' ApplicationException that carries this message.
                Throw New ApplicationException("Invalid sort field: " & strPart)
            End If
        Next
        ' The text is returned as given, spaces included. It reaches here only if every part
        ' matched, so the ORDER BY text holds nothing but column names and directions.
        Return strOrderBy
    End Function

#End Region

#End Region


End Class

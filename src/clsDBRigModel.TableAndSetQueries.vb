Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRigModel

#Region "Validation Helpers"

    ''' <summary>
    ''' Makes sure a sort expression holds only column names, commas and ASC/DESC.
    ''' </summary>
    Private Shared Sub CheckOrderByClause(ByVal strOrderBy As String)
        ' Null, empty and whitespace-only input all fail here, because the pattern needs at least
        ' one name character. A name may hold only word characters, dots and square brackets, each
        ' name may be followed by ASC or DESC, and names are separated by commas. "RigNo DESC,
        ' [IsActive]" passes, while anything with a semicolon, quote, parenthesis or dash is
        ' rejected. Names are not checked against the table, so an unknown column passes here and
        ' fails only when the query runs.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy,
                "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$",
                RegexOptions.IgnoreCase) Then
            ' When strOrderBy is Nothing the message ends right after the colon. Every caller in
            ' this class runs this check inside its Try, so outside code receives this exception
            ' only as the InnerException of an ApplicationException.
            Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
        End If
    End Sub

    ''' <summary>
    ''' Makes sure a parameter name is a plain identifier that can be used as a column name.
    ''' </summary>
    Private Shared Sub CheckParameterName(ByVal strName As String)
        ' The name must be "@" followed by one or more word characters and nothing else. The part
        ' after "@" is placed verbatim between square brackets as a column name, so spaces,
        ' brackets, dots and a second "@" are refused. "@RigNo" passes, but "@Rig No" and
        ' "@[RigNo]" do not.
        If Not Regex.IsMatch(strName, "^@\w+$") Then
            ' This throws a different exception type from the sort check, but callers see both
            ' wrapped in the same ApplicationException.
            Throw New ApplicationException("Invalid parameter name. Parameter: " & strName)
        End If
    End Sub

#End Region

#Region "DataTable Functions"

#Region "GetDataTable"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTable() As clsDtRigModel
        ' dt is assigned only inside the Using blocks. Any failure before that point leaves by a
        ' throw, so the Return at the end never hands back an unassigned table.
        Dim dt As clsDtRigModel
        Try
            ' *** Define the SQL query to run.
            Const strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            ' The ThreadAbortException clause must stay above this one, or aborts would be wrapped
            ' too. Every other failure, from opening the connection to Fill, reaches the caller as
            ' this ApplicationException with the original kept as InnerException.
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        ' This is reached only after a successful Fill. A query that matches no rows returns an
        ' empty table, not Nothing.
        Return dt
    End Function

#End Region

#Region "GetDataTableSort"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' Column names in ORDER BY cannot be passed as SqlParameters, so the text is validated
            ' here before it is concatenated into the query. A failure here is wrapped by the
            ' catch below like any database error.
            CheckOrderByClause(strOrderBy)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]" & _
                                       " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            ' Every DataTable overload uses the GetDataTable prefix, so the message text alone
            ' does not tell which overload failed. The stack trace does.
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetDataTable(True/False Filter)"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTable(
        ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            ' Each parameter becomes one test on the column of the same name, and the tests are
            ' joined with AND, so a row must match every filter. With no parameters the loop adds
            ' nothing and all rows come back. Passing Nothing explicitly as the array fails here
            ' and surfaces wrapped like any other error.
            For Each sqlParam In aspParams
                ' This gives a specific message for a missing "@". The pattern check on the next
                ' line would reject such a name too.
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                ' Runs before the name is written into the query text, so only names that pass the
                ' pattern ever reach the SQL.
                CheckParameterName(sqlParam.ParameterName)
                ' Trim removes the "@" to get the column name, which is why each parameter must be
                ' named exactly after a RigModel column. For example, "@IsActive" yields
                ' "[IsActive] = @IsActive". A Value of DBNull compares with "=" and matches no
                ' rows in SQL Server, not even the rows whose column is NULL.
                lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                ' With "@RigNo" and "@IsActive" the query ends "WHERE [RigNo] = @RigNo AND
                ' [IsActive] = @IsActive".
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(
                    g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                ' The placeholders in the WHERE clause match these parameters because both come
                ' from ParameterName. A parameter whose column does not exist in RigModel fails
                ' only when Fill runs.
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetDataTableSort(True/False Filter)"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String,
        ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            ' Same rules as the unsorted overload: one "=" test per parameter, joined with AND,
            ' and no WHERE when the array is empty.
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)
                lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If
            ' append the ORDER BY clause
            CheckOrderByClause(strOrderBy)
            ' ORDER BY has to follow WHERE, so it is appended last. The sort is validated after
            ' the parameter loop, so a bad parameter name is reported before a bad sort
            ' expression.
            strQuery += " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(
                    g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetDataTableLike"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTableLike(
       ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            ' The name checks match the exact-filter overloads. Only the comparison operator
            ' differs, as chosen below.
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)

                ' Only String values switch to LIKE, so the caller must put the wildcards into the
                ' value. "%12%" matches any value containing "12", while a value with no wildcard
                ' matches only the whole value. The characters "%", "_" and "[" inside the value
                ' keep their LIKE meaning. Guid, Boolean, Nothing and DBNull values are not
                ' Strings and fall to the equality branch.
                If TypeOf sqlParam.Value Is String Then
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    'A non-string property is being filtered and not a partial match. 
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If

            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(
                    g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetDataTableLikeSort"

    ''' <summary>
    ''' This retrieves data from the "RigModel" table
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
       ParamArray aspParams() As SqlClient.SqlParameter) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)

                ' Same rule as GetDataTableLike: String values use LIKE with caller-supplied
                ' wildcards, and all other values use "=".
                If TypeOf sqlParam.Value Is String Then
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    'A non-string property is being filtered and not a partial match. 
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If

            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If
            ' append the ORDER BY clause
            CheckOrderByClause(strOrderBy)
            ' ORDER BY is appended after the WHERE clause. A bad parameter name is therefore
            ' reported before a bad sort expression.
            strQuery += " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(
                    g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetByRigModelCriteria GetDataTable"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table based on the "RigModelID" value passed in.
    ''' </summary>
    ''' <param name="guidRigModelID">Holds a value for the "RigModelID" column to filter on.</param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTable(
       ByVal guidRigModelID As System.Guid) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' *** Define the SQL query to run.
            Const strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]" & _
                                       " WHERE [RigModelID] = @RigModelID"

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' AddWithValue takes its type from the Guid, so the value is sent as
                    ' uniqueidentifier. An ID with no matching row gives an empty table.
                    sqlComm.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "GetByRigModelCriteria GetDataTableSort"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table based on the "RigModelID" value passed in.
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <param name="guidRigModelID">Holds a value for the "RigModelID" column to filter on.</param>
    ''' <returns>clsDtRigModel</returns>
    Public Shared Function GetDataTableSort(
       ByVal strOrderBy As String,
       ByVal guidRigModelID As System.Guid) As clsDtRigModel
        Dim dt As clsDtRigModel
        Try
            ' The sort text is checked before it is concatenated. The ID itself still travels as a
            ' parameter below.
            CheckOrderByClause(strOrderBy)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]" & _
                                       " WHERE [RigModelID] = @RigModelID" & _
                                       " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' Typed from the Guid as in the unsorted overload. An unknown ID gives an
                    ' empty table.
                    sqlComm.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Create the DataAdapter & DataTable.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataTable object.
                        dt = New clsDtRigModel

                        ' *** Perform the query and fill the clsDtRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(dt)
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataTable: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#End Region 'DataTable Functions

#Region "DataSet Functions"

#Region "GetDataSet"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table[s].
    ''' </summary>
    ''' <returns>clsDsRigModel</returns>
    Public Shared Function GetDataSet() As clsDsRigModel
        Dim ds As clsDsRigModel
        Try
            ' *** Define the SQL query to run.
            Const strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                ' The Fill below targets the DataSet table named "RigModel". If clsDsRigModel
                ' holds no table with that exact name, the adapter adds a new untyped one instead
                ' of filling a typed table.
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' Create the DataAdapter & DataSet.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataSet object.
                        ds = New clsDsRigModel

                        ' *** Perform the query and fill the clsDsRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(ds, "RigModel")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            ' Every DataSet overload uses the same GetDataSet prefix, and the original error is
            ' kept as InnerException.
            Throw New ApplicationException(
                "clsDBRigModel.GetDataSet: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#Region "GetDataSetSort"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table[s].
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <returns>clsDsRigModel</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsRigModel
        Dim ds As clsDsRigModel
        Try
            ' The sort text is validated before concatenation, and a failure is wrapped by the
            ' catch below.
            CheckOrderByClause(strOrderBy)

            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]" & _
                                       " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' Create the DataAdapter & DataSet.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataSet object.
                        ds = New clsDsRigModel

                        ' *** Perform the query and fill the clsDsRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(ds, "RigModel")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataSet: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#Region "GetDataSet True/False Filter"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table[s].
    ''' </summary>
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDsRigModel</returns>
    Public Shared Function GetDataSet(
       ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRigModel
        Dim ds As clsDsRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)
            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"
            ' Exact-match filters built as in GetDataTable: one "=" per parameter, joined with
            ' AND, and every row returned when there are none.
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)
                ' The column name is the parameter name without its "@", so the parameter must be
                ' named after a RigModel column.
                lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataSet.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataSet object.
                        ds = New clsDsRigModel

                        ' *** Perform the query and fill the clsDsRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(ds, "RigModel")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataSet: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#Region "GetDataSetSort True/False Filter"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table[s].
    ''' </summary>
    '''<param name="strOrderBy">String holding the name of the column(s) to base the sort on</param> 
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDsRigModel</returns>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
    ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRigModel
        Dim ds As clsDsRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)
            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"
            ' Same filter rules as GetDataSet. The sort is appended after the WHERE clause.
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)
                lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If
            ' append the ORDER BY clause
            CheckOrderByClause(strOrderBy)
            ' Validated on the line above, after the parameter checks, so parameter errors surface
            ' first.
            strQuery += " ORDER BY " & strOrderBy

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataSet.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataSet object.
                        ds = New clsDsRigModel

                        ' *** Perform the query and fill the clsDsRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(ds, "RigModel")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataSet: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#Region "GetDataSetLike"

    ''' <summary>
    ''' Retrieves data from the "RigModel" table[s].
    ''' </summary>
    ''' <param name="aspParams">
    ''' Array of SqlParameters used to extend the SQL query.  This MUST match the fields
    ''' being passed in.
    ''' </param>
    ''' <returns>clsDsRigModel</returns>
    Public Shared Function GetDataSetLike(
        ParamArray aspParams() As SqlClient.SqlParameter) As clsDsRigModel
        Dim ds As clsDsRigModel
        Try
            ' Create the param list.
            Dim lstParams As New List(Of String)
            ' *** Define the SQL query to run.
            Dim strQuery As String = "SELECT [RigModelID], [RigNo], [IsActive]" & _
                                       " FROM [RigModel]"
            ' The name checks match GetDataSet. The comparison operator depends on the value type
            ' below.
            For Each sqlParam In aspParams
                If Not sqlParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(
                        "Parameter name missing leading '@'. Parameter: " &
                        sqlParam.ParameterName)
                End If
                CheckParameterName(sqlParam.ParameterName)

                ' String values use LIKE with caller-supplied wildcards. Everything else,
                ' including Nothing and DBNull, uses "=".
                If TypeOf sqlParam.Value Is String Then
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                Else
                    'A non-string property is being filtered and not a partial match. 
                    lstParams.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If

            Next

            ' append the WHERE clause, if any
            If lstParams.Count > 0 Then
                strQuery += " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            ' Create the connection and command.
            Using sqlConn As New SqlClient.SqlConnection(g_strConnectionString)

                'Open the connection
                sqlConn.Open()
                Using sqlComm As New SqlClient.SqlCommand(
                        strQuery, sqlConn)

                    ' If there are parameters, let's add them to the command object.
                    sqlComm.Parameters.AddRange(aspParams)

                    ' Create the DataAdapter & DataSet.
                    Using sqlDA As New SqlClient.SqlDataAdapter(sqlComm)

                        'Create typed DataSet object.
                        ds = New clsDsRigModel

                        ' *** Perform the query and fill the clsDsRigModel,
                        '     using the DataAdapter.
                        sqlDA.Fill(ds, "RigModel")
                    End Using
                End Using
                sqlConn.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            'Let thread aborts pass through unchanged.
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsDBRigModel.GetDataSet: Error retrieving data from table " &
                """RigModel"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#End Region 'DataSet Functions

End Class

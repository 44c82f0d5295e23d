Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Threading
Partial Friend NotInheritable Class clsDBzMenuTabConfig

#Region " Public Methods (12) "

#Region "Get Single Record (3)"
    Public Shared Function GetDataRow (ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
        ' Populate a clsDrzMenuTabConfig object with data from a single record specified by aspParams.  If no matching records are found, return nothing.

        ' Populate the drData object.
        Dim drData As clsDrzMenuTabConfig = Nothing
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                ' The parameter name doubles as the column name in the WHERE clause. So
                ' "@MenuName" must name a real column of zMenuTabConfig, and a name without the
                ' leading "@" is refused before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips "@" from both ends, so "@IsActive" becomes "[IsActive] = @IsActive".
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Every condition must hold. With "@MenuName" and "@IsActive" the clause is "WHERE
            ' [MenuName] = @MenuName AND [IsActive] = @IsActive". With no parameters there is no
            ' WHERE at all, and the whole table is read.
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    ' AddRange attaches the caller's own parameter objects to this command.
                    ' ADO.NET rejects a parameter that already belongs to another command's
                    ' collection, so each call needs parameter objects that are not already in
                    ' use.
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        Using dtData As New clsDtzMenuTabConfig
                            daData.Fill(dtData)
                            ' Only the first row is kept even when several match. With no ORDER
                            ' BY, SQL Server does not define which matching row comes first. When
                            ' nothing matches, drData stays Nothing.
                            If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuTabConfig)
                        End Using ' dtData = New clsDtzMenuTabConfig
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                ' End Using also closes the connection, so it is released even when Fill throws
                ' and this line is skipped.
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            ' This catch must stay ahead of the general one, because VB takes the first clause
            ' that matches. A thread abort then passes up unchanged instead of being wrapped as a
            ' database error.
            Throw
        Catch exp As Exception
            ' The original exception is kept as InnerException, so callers can still reach the
            ' SqlException and its number.
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return drData ' Return the requested data.
    End Function ' GetDataRow (ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
    ''' <summary>
    ''' Same as GetDataRow(ParamArray) except that String values are matched with LIKE. The first
    ''' matching row is still the only one returned.
    ''' </summary>
    Public Shared Function GetDataRowLike (ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
        ' Populate a clsDrzMenuTabConfig object with data from a single record specified by aspParams.  If no matching records are found, return nothing.
        ' An equal (=) test is used for non-string values and a case-insensitive "like" test is used on string values.

        ' Populate the drData object.
        Dim drData As clsDrzMenuTabConfig = Nothing
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice of LIKE depends on the run-time type of Value, not on the column
                ' type. Only a String value gets LIKE; numbers, Booleans and Guids get "=".
                If TypeOf spParam.Value Is String Then
                    ' No wildcards are added here, so a value without "%" or "_" matches like an
                    ' equal test. The caller writes the pattern, for example "Main%" for names
                    ' starting with Main.
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        Using dtData As New clsDtzMenuTabConfig
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuTabConfig)
                        End Using ' dtData = New clsDtzMenuTabConfig
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return drData ' Return the requested data.
    End Function ' GetDataRowLike (ByVal ParamArray aspParams() As SqlParameter) As clsDrzMenuTabConfig
    ''' <summary>
    ''' Chosen over the ParamArray overload whenever a Guid is passed. It looks up only [MenuID] and
    ''' returns Nothing when no row has that value.
    ''' </summary>
    Public Shared Function GetDataRow (ByVal guidMenuID As Guid) As clsDrzMenuTabConfig
        ' Populate a clsDrzMenuTabConfig object with data from PK fields.
        ' If no matching record is found, return nothing.

        ' Populate the drData object.
        Dim drData As clsDrzMenuTabConfig = Nothing
        Try
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                             " FROM [zMenuTabConfig]" & _
                             " WHERE [MenuID] = @MenuID"
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    ' A Guid value is sent as uniqueidentifier, which matches the type of value
                    ' compared with [MenuID].
                    cmdData.Parameters.AddWithValue("@MenuID", guidMenuID)
                    Using daData As New SqlDataAdapter(cmdData)
                        Using dtData As New clsDtzMenuTabConfig
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then drData = CType(dtData.Rows(0), clsDrzMenuTabConfig)
                        End Using ' dtData = New clsDtzMenuTabConfig
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataRow: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return drData ' Return the requested data.
    End Function ' GetDataRow (ByVal guidMenuID As Guid) As clsDrzMenuTabConfig
#End Region ' Get Single Record (3)

#Region "Get Table (8)"
    ''' <summary>
    ''' Returns every row. Without an ORDER BY the row order is whatever the server delivers.
    ''' </summary>
    Public Shared Function GetDataTable () As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                    " FROM [zMenuTabConfig]"
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    Using daData As New SqlDataAdapter(cmdData)
                        ' The table is created only once the connection and command exist. Every
                        ' failure path ends in a throw, so the Return below only ever sees a table
                        ' that Fill has run on. A table with no rows is returned rather than
                        ' Nothing.
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTable () As clsDtzMenuTabConfig
    ''' <summary>
    ''' Same rows as GetDataTable(), sorted by the caller's text after it passes CheckOrderBy.
    ''' </summary>
    Public Shared Function GetDataTableSort (ByVal strOrderBy As String) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data.
        ' This routine accepts the sort order as a complete parameter so that statements
        ' such as "MyColumn DESC" can be specified.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' This check runs inside the Try, so an invalid sort text throws before any connection
            ' opens. Its ApplicationException is then wrapped again by the general catch below.
            CheckOrderBy(strOrderBy)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                    " FROM [zMenuTabConfig]" & _
                                    " ORDER BY " & strOrderBy
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTableSort (ByVal strOrderBy As String) As clsDtzMenuTabConfig
    ''' <summary>
    ''' A call with no arguments binds to the parameterless overload. An explicit empty array here
    ''' also returns the whole table.
    ''' </summary>
    Public Shared Function GetDataTable (ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data retrieved based on the specified parameters.
        ' Only values passed are returned.  An equal (=) test is used for all values.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTable (ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
    Public Shared Function GetDataTableSort (ByVal strOrderBy As String, _
                                             ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data retrieved based on the specified parameters.
        ' This routine accepts the sort order as a complete parameter so that statements
        ' such as "MyColumn DESC" can be specified.
        ' Only values passed are returned.  An equal (=) test is used for all values.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' The sort text is checked after the parameter loop, so a bad parameter name is
            ' reported ahead of a bad sort order.
            CheckOrderBy(strOrderBy)
            ' This is the only point where the caller's sort text enters the SQL, and it comes
            ' after CheckOrderBy has passed.
            strSql &= " ORDER BY " & strOrderBy
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTableSort (ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
    ''' <summary>
    ''' Same filtering rules as GetDataRowLike, but every matching row is returned.
    ''' </summary>
    Public Shared Function GetDataTableLike (ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data retrieved based on the specified parameters.
        ' Only values passed are returned.  An equal (=) test is used for non-string values and 
        ' a case-insensitive "like" test is used on string values.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTableLike (ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the checked sort order of
    ''' GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataTableLikeSort (ByVal strOrderBy As String, _
                                                 ByVal ParamArray aspParams() As SqlParameter) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig table with data retrieved based on the specified parameters.
        ' This routine accepts the sort order as a complete parameter so that statements
        ' such as "MyColumn DESC" can be specified.
        ' Only values passed are returned.  An equal (=) test is used for non-string values and 
        ' a case-insensitive "like" test is used on string values.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' Create a list of parameters as a string for SQL.
            Dim liParams As New List(Of String)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                   " FROM [zMenuTabConfig]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    liParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If liParams.Count > 0 Then strSql &= " WHERE " & Join(liParams.ToArray, " AND ")
            ' The order text is checked after the WHERE clause is built, so a bad parameter name
            ' is reported ahead of a bad sort order.
            CheckOrderBy(strOrderBy)
            strSql &= " ORDER BY " & strOrderBy
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTableLikeSort (ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
    ''' <summary>
    ''' Unlike GetDataRow(Guid), this returns a table, which is empty rather than Nothing when no
    ''' row has that MenuID.
    ''' </summary>
    Public Shared Function GetDataTable (ByVal guidMenuID As Guid) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig object with data.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                             " FROM [zMenuTabConfig]" & _
                             " WHERE [MenuID] = @MenuID"
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddWithValue("@MenuID", guidMenuID)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTable (ByVal guidMenuID As Guid) As clsDtzMenuTabConfig
    ''' <summary>
    ''' Same lookup as GetDataTable(Guid), with the checked sort text appended after the WHERE
    ''' clause.
    ''' </summary>
    Public Shared Function GetDataTableSort (ByVal strOrderBy As String, _
                                             ByVal guidMenuID As Guid) As clsDtzMenuTabConfig
        ' Populate a clsDtzMenuTabConfig object with data.
        ' This routine accepts the sort order as a complete parameter so that statements
        ' such as "MyColumn DESC" can be specified.

        ' Create the Data Table object.
        Dim dtData As clsDtzMenuTabConfig
        Try
            ' The sort text is checked before the SQL is built, so an invalid order never reaches
            ' the server.
            CheckOrderBy(strOrderBy)
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                             " FROM [zMenuTabConfig]" & _
                             " WHERE [MenuID] = @MenuID" & _
                             " ORDER BY " & strOrderBy
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    cmdData.Parameters.AddWithValue("@MenuID", guidMenuID)
                    Using daData As New SqlDataAdapter(cmdData)
                        dtData = New clsDtzMenuTabConfig
                        daData.Fill(dtData)
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataTable: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dtData ' Return the requested data.
    End Function ' GetDataTableSort (ByVal strOrderBy As String, ByVal guidMenuID As Guid)
#End Region ' Get Table (8)

#Region "Get DataSet (1)"
    ''' <summary>
    ''' Returns the whole table inside a data set, unfiltered and unsorted.
    ''' </summary>
    Public Shared Function GetDataSet () As clsDszMenuTabConfig
        ' Populate a clsDszMenuTabConfig object with data.

        ' Create the DataSet object.
        Dim dsData As clsDszMenuTabConfig
        Try
            Dim strSql As String = "SELECT [MenuID], [MenuConfigID], [MenuName], [IsActive]" & _
                                    " FROM [zMenuTabConfig]"
            ' Connect to the databse.
            Using cnDB As New SqlConnection(g_strConnectionString) ' Connect to the databse.
                cnDB.Open()
                ' Get the requested data.
                Using cmdData As New SqlCommand(strSql, cnDB)
                    Using daData As New SqlDataAdapter(cmdData)
                        dsData = New clsDszMenuTabConfig
                        ' The table name decides which table of the data set receives the rows.
                        ' Without it, Fill would write them to a table named "Table" instead.
                        daData.Fill(dsData, "zMenuTabConfig")
                    End Using ' daData As New SqlDataAdapter(cmdData)
                End Using ' cmdData As New SqlCommand(strSql, cnDB)
                cnDB.Close()
            End Using ' cnDB As New SqlConnection(g_strConnectionString)
        Catch exp As ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDBzMenuTabConfig.GetDataSet: Error retrieving data from table ""zMenuTabConfig"": " & exp.Message, exp)
        End Try

        ' Return the requested data.
        Return dsData ' Return the requested data.
    End Function ' GetDataSet () As clsDszMenuTabConfig
#End Region ' Get DataSet (1)

#End Region ' Public Methods (12)

    ''' <summary>
    ''' ORDER BY cannot take a SQL parameter, so the sort text is spliced into the statement as
    ''' written. This check lets through only comma-separated column names, each bare (letters,
    ''' digits, underscore) or in brackets, and each with an optional ASC or DESC in any case. For
    ''' example "MenuName desc, [MenuID]" passes. "MenuName; SELECT 1", "MenuName ASC DESC", an
    ''' empty string and Nothing all throw. A name that passes but is not a real column fails later
    ''' on the server.
    ''' </summary>
    Private Shared Sub CheckOrderBy (ByVal strOrderBy As String)
        ' Allow only column names, optionally bracketed, each with an optional ASC or DESC.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*(\[[^\]]+\]|\w+)(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
    End Sub ' CheckOrderBy (ByVal strOrderBy As String)

End Class ' Partial Friend NotInheritable Class clsDBzMenuTabConfig

' Reads rows of the zDPSVersion table into the typed dataset clsDszDPSVersion, or into a single
' typed row clsDrzDPSVersion. Each method runs one SELECT of the same four columns. The ParamArray
' overloads turn each SqlParameter's name into a bracketed column and join the conditions with
' AND, while the Int32 overloads filter on DPSVersionID alone. Methods that return a dataset open
' and dispose their own connection from g_strConnectionString, whereas the GetDataRow family runs
' on a connection the caller passes in. The Sort variants append ORDER BY only after the text
' matches c_strOrderByPattern, and the Like variants use LIKE instead of = for string values.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBzDPSVersion

#Region "DIM Statements"
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion


        ' The ApplicationExceptions thrown below for a bad parameter name or sort text are raised
        ' inside this Try, so they also reach the general Catch. They arrive wrapped in a second
        ' ApplicationException whose message repeats theirs after the method prefix.
        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' Names are checked and turned into conditions before any connection is opened, so a
            ' malformed parameter fails without a round trip to the server.
            For Each spParam As SqlParameter In aspParams
                ' The '@' check matters because the name, stripped of '@', is pasted into the SQL
                ' text as a column. Trim("@"c) removes '@' from both ends, so "@DPSVersionID"
                ' becomes [DPSVersionID] while the placeholder keeps the full name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")

            ' strOrderBy is pasted into the SQL text rather than passed as a parameter, so only
            ' a list of column names, each optionally followed by ASC or DESC, is allowed, e.g.
            ' "[DPSVersionName] DESC, [DPSVersionID]". An empty string fails the match and throws.
            ' Nothing makes Regex.IsMatch throw ArgumentNullException, which is wrapped below.
            If Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' ORDER BY is appended only after any WHERE clause, giving SELECT ... WHERE ... ORDER
            ' BY ..., the clause order SQL Server requires.
            strSQL &= " ORDER BY " & strOrderBy

            ' The Return inside these nested Using blocks leaves them, which disposes the adapter,
            ' the command and then the connection. The filled dataset is created inside the blocks
            ' but is never disposed, so it reaches the caller intact.
            Using scConnection As New SqlConnection(g_strConnectionString)


                ' Opening here surfaces connection-string or server errors before the query runs.
                ' Fill then finds the connection already open and leaves closing it to the Using
                ' block.
                scConnection.Open()

                ' The command text keeps each placeholder spelled exactly as the caller named the
                ' parameter, so AddRange with the same array binds every placeholder. Fill then
                ' loads into the dataset's table named zDPSVersion, adding that table if the
                ' dataset lacks it.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Add paramters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' A ThreadAbortException is passed on unchanged instead of being turned into an
            ' ordinary data error by the Catch below.
            Throw
        Catch exApp As Exception
            ' The original exception stays reachable through InnerException; its message is also
            ' copied into the new text so a log of the outer message alone still shows the cause.
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion


        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    If TypeOf spParam.Value Is String Then
                        ' LIKE is chosen only when the runtime type of Value is String. Any %, _
                        ' or [ in that value acts as a pattern character, so a literal one has to
                        ' be escaped by the caller.
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        ' Values of any other type, such as Int32, Boolean or DBNull.Value, fall
                        ' back to =. Numeric and bit columns are therefore filtered exactly as in
                        ' the non-Like methods.
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")


            Using scConnection As New SqlConnection(g_strConnectionString)


                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Add paramters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion


        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    If TypeOf spParam.Value Is String Then
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")

            ' The sort text is validated after the WHERE clause is built but before any connection
            ' exists, so a bad expression still fails without touching the database.
            If Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)


                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Add paramters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    Public Shared Function GetDataSet(ByVal intDPSVersionID As Int32) As clsDszDPSVersion

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE " & _
                    "[DPSVersionID] = @DPSVersionID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' AddWithValue infers the SQL type from the Int32 argument, so @DPSVersionID
                    ' is sent as an int.
                    scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)


                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    ''' <summary>
    ''' Same filter as GetDataSet(Int32), plus an ORDER BY. Overload resolution picks this version
    ''' over the ParamArray one whenever the second argument is an Int32 rather than SqlParameter
    ''' objects.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intDPSVersionID As Int32) As clsDszDPSVersion

        Try
            ' The sort expression is checked before the SQL string is built, using the same
            ' pattern as the other sorted methods.
            If Not Regex.IsMatch(strOrderBy, c_strOrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' strOrderBy has already passed the pattern check above, and it is the only caller
            ' text concatenated into this statement.
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE " & _
                    "[DPSVersionID] = @DPSVersionID ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)


                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataSet: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    ''' <summary>
    ''' Runs the same statement as GetDataSet(Int32) and returns the whole dataset, not a single
    ''' row. A caller wanting one record reads the first row of its zDPSVersion table and has to
    ''' handle the case where there is none.
    ''' </summary>
    Public Shared Function GetRecord(ByVal intDPSVersionID As Int32) As clsDszDPSVersion

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE " & _
                    "[DPSVersionID] = @DPSVersionID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)


                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    ''' <summary>
    ''' Equality-only lookup with the same query as the ParamArray GetDataSetSort, minus the ORDER
    ''' BY. The result is a dataset that may hold zero, one or many rows.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion


        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' An empty ParamArray skips this loop and leaves the list empty, so no WHERE is added
            ' and every row of the table is returned.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")


            Using scConnection As New SqlConnection(g_strConnectionString)


                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Add paramters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function

    ''' <summary>
    ''' Builds the same query as GetDataSetLike: string values are compared with LIKE and all others
    ''' with =, and every condition is joined by AND.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDszDPSVersion


        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    If TypeOf spParam.Value Is String Then
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")


            Using scConnection As New SqlConnection(g_strConnectionString)


                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Add paramters
                    scCommand.Parameters.AddRange(aspParams)

                    'Create adapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create dataset
                        Dim dstData As New clsDszDPSVersion

                        'Fill dataset
                        sdaAdapter.Fill(dstData, "zDPSVersion")

                        'Return dataset
                        Return dstData
                    End Using
                End Using

                scConnection.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetRecord: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

    End Function


    ''' <summary>
    ''' Returns the first row of the entire table, or Nothing when the table is empty. There is no
    ''' ORDER BY, so which row comes first is left to the server. Called with only a connection, VB
    ''' picks this overload over the ParamArray one with an empty array.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrzDPSVersion
        ' Starts as Nothing so that an empty result, where the If below never assigns, returns
        ' Nothing rather than failing.
        Dim drData As clsDrzDPSVersion = Nothing

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            ' The caller's connection is used as given and is not disposed here, so ownership
            ' stays with the caller. Fill opens a closed connection for the length of the call and
            ' closes it again, but leaves an already open one open.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create adapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create data table
                    Using dtData As New clsDtzDPSVersion
                        'Fill data table
                        sdaAdapter.Fill(dtData)

                        ' The row is cast to the typed row class that clsDtzDPSVersion produces.
                        ' Only the first row is kept, so when the filter matches several rows the
                        ' rest are dropped.
                        If dtData.Rows.Count > 0 Then drData = DirectCast(dtData.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

        ' This line is reached only when nothing was thrown, because every failure leaves through
        ' a Throw. Nothing here therefore means that no row matched.
        Return drData
    End Function

    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrzDPSVersion
        Dim drData As clsDrzDPSVersion = Nothing

        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")


            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Add paramters
                scCommand.Parameters.AddRange(aspParams)

                'Create adapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create data table
                    Using dtData As New clsDtzDPSVersion
                        'Fill data table
                        sdaAdapter.Fill(dtData)

                        If dtData.Rows.Count > 0 Then drData = DirectCast(dtData.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Single-row lookup using the Like rule: a String value compares with LIKE and anything else
    ''' with =. The first matching row or Nothing is returned.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrzDPSVersion
        Dim drData As clsDrzDPSVersion = Nothing

        Try
            'Create zDPSVersionParam list to store SQL parameters
            Dim zDPSVersionParams As New List(Of String)

            'Create SQL statement and connection objects
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                      "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    'Add parameter to parameter list using name without leading '@'
                    If TypeOf spParam.Value Is String Then
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        zDPSVersionParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If

                End If
            Next
            'Add parameter list to statement if suplied
            If zDPSVersionParams.Count > 0 Then strSQL &= " WHERE " & Join(zDPSVersionParams.ToArray, " AND ")


            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Add paramters
                scCommand.Parameters.AddRange(aspParams)

                'Create adapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create data table
                    Using dtData As New clsDtzDPSVersion
                        'Fill data table
                        sdaAdapter.Fill(dtData)

                        If dtData.Rows.Count > 0 Then drData = DirectCast(dtData.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Looks up a row by DPSVersionID on the caller's connection and returns it, or Nothing if the
    ''' ID is absent. This is the only GetDataRow form whose filter the caller cannot shape.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intDPSVersionID As Int32) As clsDrzDPSVersion
        Dim drData As clsDrzDPSVersion = Nothing

        Try
            Dim strSQL As String = "SELECT [DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive] FROM [zDPSVersion] WHERE " & _
                    "[DPSVersionID] = @DPSVersionID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@DPSVersionID", intDPSVersionID)

                'Create adapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create data table
                    Using dtData As New clsDtzDPSVersion
                        'Fill data table
                        sdaAdapter.Fill(dtData)

                        If dtData.Rows.Count > 0 Then drData = DirectCast(dtData.Rows(0), clsDrzDPSVersion)
                    End Using
                End Using
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch exApp As Exception
            Throw New ApplicationException("clsDBzDPSVersion.GetDataRow: Error retrieving data " & _
              "from table ""zDPSVersion"": " & exApp.Message, exApp)
        End Try

        Return drData
    End Function

#End Region
End Class

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPipe

#Region "Public Functions"

    ''' <summary>
    ''' Returns the rows whose PipeID matches, sorted by strOrderBy, in a new clsDsPipe on a
    ''' connection of its own. The sort order is checked while the SQL string is built, so an
    ''' invalid one throws before the connection is opened.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidPipeID As System.Guid) As clsDsPipe
        Try
            'Get the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] " _
            & "WHERE [PipeID] = @PipeID " _
            & "ORDER BY " _
            & CheckOrderByPattern(strOrderBy)

            'Create the database connection
            Using sqcConnection As New SqlClient.SqlConnection(g_strConnectionString)
                'Open the database connection
                sqcConnection.Open()

                'Create the command
                Using sqcSelect As New SqlClient.SqlCommand(strSQL, sqcConnection)
                    'Fill the command parameters with the specified values
                    sqcSelect.Parameters.AddWithValue("@PipeID", guidPipeID)

                    'Create the data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                        'Create the dataset
                        Dim dsDs As New clsDsPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dsDs, "Pipe")

                        'Return the dataset
                        Return dsDs

                    End Using

                End Using

                'Close the database connection
                sqcConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught first so it passes through unchanged and is not
            ' wrapped by the general handler below.
            Throw

        Catch ex As Exception
            ' Every other failure, including a rejected sort order, reaches the caller as
            ' ApplicationException with the original kept as InnerException.
            Throw New ApplicationException("clsDBPipe.GetDataSet: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up one pipe by id on a connection of its own. When no row matches, the returned
    ''' dataset is empty, not Nothing.
    ''' </summary>
    Public Shared Function GetRecord(ByVal guidPipeID As System.Guid) As clsDsPipe
        ' The adapter fills the table named "Pipe" in the dataset, creating one if the dataset has
        ' no table by that name.
        Try
            'Get the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] " _
            & "WHERE [PipeID] = @PipeID"

            'Create the database connection
            Using sqcConnection As New SqlClient.SqlConnection(g_strConnectionString)
                'Open the database connection
                sqcConnection.Open()

                'Create the command
                Using sqcSelect As New SqlClient.SqlCommand(strSQL, sqcConnection)
                    'Fill the command parameters with the specified values
                    sqcSelect.Parameters.AddWithValue("@PipeID", guidPipeID)

                    'Create the data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                        'Create the dataset
                        Dim dsDs As New clsDsPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dsDs, "Pipe")

                        'Return the dataset
                        Return dsDs

                    End Using

                End Using

                'Close the database connection
                sqcConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters. Each name must be "@" followed by the column
    ''' name, because the name without "@" becomes the column in the WHERE clause. The same
    ''' parameter objects are attached to the command, and a SqlParameter can belong to only one
    ''' collection at a time, so callers should pass new instances for each call. With no parameters
    ''' there is no WHERE clause and every row is returned.
    ''' </summary>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        ' A name without "@" is rejected while the SQL is built, before any connection is opened.
        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Add the parameter to the WHERE clause
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                ' For example, "@HeatNo" and "@CoilNo" give " WHERE [HeatNo] = @HeatNo AND
                ' [CoilNo] = @CoilNo", so every parameter narrows the result.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create the database connection
            Using sqcConnection As New SqlClient.SqlConnection(g_strConnectionString)
                'Open the database connection
                sqcConnection.Open()

                'Create the command
                Using sqcSelect As New SqlClient.SqlCommand(strSQL, sqcConnection)
                    'Fill the command parameters with the specified values
                    sqcSelect.Parameters.AddRange(aspParams)

                    'Create the data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                        'Create the dataset
                        Dim dsDs As New clsDsPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dsDs, "Pipe")

                        'Return the dataset
                        Return dsDs

                    End Using

                End Using

                'Close the database connection
                sqcConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsPipe
        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Test if this parameter is a string type
                If TypeOf spParameter.Value Is String Then
                    'Add the parameter to the WHERE clause using the LIKE command
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " _
                    & spParameter.ParameterName)
                Else
                    'This is the other types
                    'Add the parameter to the WHERE clause
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " _
                    & spParameter.ParameterName)
                End If

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every pattern and every
                ' equality.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create the database connection
            Using sqcConnection As New SqlClient.SqlConnection(g_strConnectionString)
                'Open the database connection
                sqcConnection.Open()

                'Create the command
                Using sqcSelect As New SqlClient.SqlCommand(strSQL, sqcConnection)
                    'Fill the command parameters with the specified values
                    sqcSelect.Parameters.AddRange(aspParams)

                    'Create the data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                        'Create the dataset
                        Dim dsDs As New clsDsPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dsDs, "Pipe")

                        'Return the dataset
                        Return dsDs

                    End Using

                End Using

                'Close the database connection
                sqcConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetRecord: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. The query has
    ''' no ORDER BY, so which row comes first is not fixed. The caller owns scConnection and this
    ''' method never disposes it. Fill opens the connection if it is closed and closes it again
    ''' afterwards, and it leaves an open connection open.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDrPipe
        ' Stays Nothing unless a row is found and is returned after the Try, so the found and
        ' not-found paths share one exit.
        Dim drRecord As clsDrPipe = Nothing

        ' The cast of the first row relies on clsDtPipe creating clsDrPipe rows. Otherwise it
        ' raises InvalidCastException, which reaches the caller wrapped in ApplicationException.
        Try
            'Set the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Using dtDt As New clsDtPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dtDt)

                        'Check if there is a record
                        If dtDt.Rows.Count > 0 Then
                            'Get the record
                            drRecord = DirectCast(dtDt.Rows(0), clsDrPipe)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

        'Return the record
        Return drRecord

    End Function

    ''' <summary>
    ''' Same filter rules as the parameter form of GetRecord, on the caller's connection. Only the
    ''' first matching row is kept, and Nothing is returned when none match.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe
        Dim drRecord As clsDrPipe = Nothing

        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Add the parameter to the WHERE clause
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                ' With no parameters this stays unfiltered and the first row of the whole table is
                ' returned.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Fill the parameters
                sqcSelect.Parameters.AddRange(aspParams)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Using dtDt As New clsDtPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dtDt)

                        'Check if there is a record
                        If dtDt.Rows.Count > 0 Then
                            'Get the record
                            drRecord = DirectCast(dtDt.Rows(0), clsDrPipe)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

        'Return the record
        Return drRecord

    End Function

    ''' <summary>
    ''' Same LIKE rules as GetRecordLike, on the caller's connection. A wildcard value can match
    ''' several rows, but only the first is returned, in no fixed order, and the rest are dropped.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrPipe
        Dim drRecord As clsDrPipe = Nothing

        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Test if this parameter is a string type
                If TypeOf spParameter.Value Is String Then
                    'Add the parameter to the WHERE clause using the LIKE operator
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " _
                    & spParameter.ParameterName)
                Else
                    'Add the parameter to the WHERE clause
                    lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " _
                    & spParameter.ParameterName)
                End If

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Fill the parameters
                sqcSelect.Parameters.AddRange(aspParams)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Using dtDt As New clsDtPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dtDt)

                        'Check if there is a record
                        If dtDt.Rows.Count > 0 Then
                            'Get the record
                            drRecord = DirectCast(dtDt.Rows(0), clsDrPipe)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

        'Return the record
        Return drRecord

    End Function

    ''' <summary>
    ''' Looks up one pipe by id on the caller's connection and returns Nothing when the id is not
    ''' found.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidPipeID As System.Guid) As clsDrPipe
        Dim drRecord As clsDrPipe = Nothing

        Try
            'Set the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] " _
            & "WHERE [PipeID] = @PipeID"

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Fill the command parameters with the specified values
                sqcSelect.Parameters.AddWithValue("@PipeID", guidPipeID)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Using dtDt As New clsDtPipe

                        'Fill the datatable
                        sdaAdapter.Fill(dtDt)

                        'Check if there is a record
                        If dtDt.Rows.Count > 0 Then
                            'Get the record
                            drRecord = DirectCast(dtDt.Rows(0), clsDrPipe)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataRow: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

        'Return the record
        Return drRecord

    End Function

    ''' <summary>
    ''' Returns every row of the table, unsorted, in a new clsDtPipe using the caller's connection.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDtPipe
        Try
            'Get the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Dim dtDt As New clsDtPipe

                    'Fill the datatable
                    sdaAdapter.Fill(dtDt)

                    'Return the datatable
                    Return dtDt

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row sorted by strOrderBy. An invalid sort order throws before the command is
    ''' created.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDtPipe
        Try
            'Get the SQL command
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe] " _
            & "ORDER BY " _
            & CheckOrderByPattern(strOrderBy)

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Dim dtDt As New clsDtPipe

                    'Fill the datatable
                    sdaAdapter.Fill(dtDt)

                    'Return the datatable
                    Return dtDt

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter as in the parameter form of GetRecord, returning all matching rows. With no
    ''' parameters every row is returned.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Add the parameter to the WHERE clause
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Fill the parameters
                sqcSelect.Parameters.AddRange(aspParams)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Dim dtDt As New clsDtPipe

                    'Fill the datatable
                    sdaAdapter.Fill(dtDt)

                    'Return the datatable
                    Return dtDt

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter followed by the checked sort order, on the caller's connection.
    ''' </summary>
    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipe
        Try
            'Get all the parameters
            Dim lstWhere As New List(Of String)

            'Start the SQL statement
            Dim strSQL As String _
            = "SELECT [PipeID], [PipeNumber], [ConnoteNo], " _
            & "[HeatNo], [CoilNo], [PipeDiameter], " _
            & "[WallThickness], [Length], [Remark], " _
            & "[CoatingLength], [DrivingBands], [ProductionDate], " _
            & "[ManufacturedBy], [CreatedDate], [ModifiedDate] FROM [Pipe]"

            'Finish the SQL command
            For Each spParameter As SqlParameter In aspParams
                'Check for a leading "@" in the parameter name
                If Not spParameter.ParameterName.StartsWith("@") Then
                    'Parameter name missing leading "@"
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                'Add the parameter to the WHERE clause
                lstWhere.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)

            Next
            'Add the parameters to the SQL command
            If lstWhere.Count > 0 Then
                ' ORDER BY must follow WHERE, so the sort is appended only after the filter is
                ' complete.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Add the order by
            strSQL &= " ORDER BY " & CheckOrderByPattern(strOrderBy)

            'Create the command
            Using sqcSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Fill the parameters
                sqcSelect.Parameters.AddRange(aspParams)

                'Create the data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(sqcSelect)
                    'Create the datatable
                    Dim dtDt As New clsDtPipe

                    'Fill the datatable
                    sdaAdapter.Fill(dtDt)

                    'Return the datatable
                    Return dtDt

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.GetDataTable: Error retrieving data from table ""Pipe"": " _
            & ex.Message, ex)
        End Try

    End Function


#End Region

    ''' <summary>
    ''' Validates a caller-supplied ORDER BY list before it is joined into the SQL text, because a
    ''' sort expression cannot be passed as a parameter. Each item is either a bracketed name with
    ''' no brackets inside it or a run of word characters. An item may be followed by ASC or DESC in
    ''' any case, and items are separated by commas. For example, "[PipeNumber] DESC, HeatNo asc"
    ''' passes. An empty string, a semicolon, a quote, a function call or a trailing comma fails.
    ''' </summary>
    Private Shared Function CheckOrderByPattern(ByVal strOrderBy As String) As String
        'Allow only column names, each with an optional sort direction
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, _
            "^\s*(\[[^\[\]]+\]|\w+)(\s+(ASC|DESC))?(\s*,\s*(\[[^\[\]]+\]|\w+)(\s+(ASC|DESC))?)*\s*$", _
            RegexOptions.IgnoreCase) Then
            ' Nothing also fails here, so a missing sort order is an error and never an unsorted
            ' query. This check does not confirm that the column exists; SQL Server rejects an
            ' unknown column when the command runs.
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If

        ' The accepted text is returned unchanged, spacing and brackets included, and callers
        ' append it straight after "ORDER BY".
        Return strOrderBy

    End Function

End Class

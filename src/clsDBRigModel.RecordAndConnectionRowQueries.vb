' Reads rows of the RigModel table (RigModelID, RigNo, IsActive) into typed containers: a
' clsDsRigModel dataset, a single clsDrRigModel row, or a clsDtRigModel table. The dataset methods
' open and close their own connection from g_strConnectionString. The row and table methods run on
' a SqlConnection the caller supplies. Filters come either from a fixed RigModelID key or from
' caller SqlParameters, whose names (minus '@') become column names joined with AND. Sort text is
' checked against one regex before it is appended. Failures other than ThreadAbortException are
' rethrown as ApplicationException with the original as inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBRigModel

#Region "Select Methods"

    Public Shared Function GetDataSetLikeSort( _
     ByVal strOrderBy As String, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDsRigModel

        Try

            ' Holds one condition text per parameter; they are joined with AND once the loop ends.
            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                ' The SQL placeholder is the parameter name exactly as given, and the column is
                ' that name with '@' stripped, so a name without the leading '@' is rejected
                ' before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TypeOf on Nothing or DBNull.Value is False, so those values take the "=" branch.
                ' Under SQL Server's default ANSI null handling, "= NULL" matches no rows.
                If TypeOf (spParam.Value) Is String Then

                    ' Only the column name is spliced into the text. Trim removes '@' from both
                    ' ends, so "@@RigNo" also yields [RigNo]. The value itself stays a parameter.
                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            ' With no parameters no WHERE clause is added and every row of the table is returned.
            If slstSql.Count > 0 Then

                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If

            ' Accepts a comma-separated list of items made of word characters, dots and brackets,
            ' each optionally followed by ASC or DESC in any case. Example: "[RigNo] desc,
            ' RigModelID" passes, while "RigNo; x" fails on the ';'. An empty or blank string
            ' fails because each item needs at least one character. A Nothing input makes Regex
            ' throw, which the outer catch wraps.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Runs only after the check above, so text that fails the pattern is never sent to the
            ' database.
            sSql += " ORDER BY " & strOrderBy

            ' The connection lives only for this call. Using disposes it even when Fill throws, so
            ' the explicit Close below is reached only on success.
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    ' The caller's parameter objects are attached as they are, so every
                    ' placeholder written into sSql above has a matching parameter by
                    ' construction.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetDataSetLikeSort = New clsDsRigModel

                        ' Zero matching rows leave an empty "RigModel" table in the returned
                        ' dataset rather than returning Nothing.
                        sdaAdapter.Fill(GetDataSetLikeSort, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            ' Passes ThreadAbortException through unwrapped so callers see the abort itself rather
            ' than an ApplicationException.
            Throw

        Catch ex As Exception

            ' Also wraps the ApplicationExceptions thrown above for a bad parameter name or sort
            ' expression, keeping them as the inner exception.
            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a clsDsRigModel filled with the rows whose RigModelID equals the given Guid.
    ''' AddWithValue takes the SQL type from the Guid value. No match yields an empty "RigModel"
    ''' table.
    ''' </summary>
    Public Shared Function GetDataSet( _
     ByVal guidRigModelID As System.Guid) As clsDsRigModel

        Try

            Dim sSql As String _
             = "SELECT " & _
                    "[RigModelID], " & _
                    "[RigNo], " & _
                    "[IsActive] " & _
               "FROM [RigModel] " & _
               "WHERE " & _
                    "[RigModelID] = @RigModelID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetDataSet = New clsDsRigModel

                        sdaAdapter.Fill(GetDataSet, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Same key filter as GetDataSet, with the validated strOrderBy appended after the WHERE
    ''' clause. The sort check runs first, so an invalid expression throws before any connection is
    ''' opened.
    ''' </summary>
    Public Shared Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal guidRigModelID As System.Guid) As clsDsRigModel

        Try

            ' Same pattern as in GetDataSetLikeSort; a failure here is wrapped by the catch below.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim sSql As String _
             = "SELECT " & _
                    "[RigModelID], " & _
                    "[RigNo], " & _
                    "[IsActive] " & _
               "FROM [RigModel] " & _
               "WHERE [RigModelID] = @RigModelID ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    ' The Guid is always sent as a parameter, so only strOrderBy is spliced into
                    ' the SQL text.
                    scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetDataSetSort = New clsDsRigModel

                        sdaAdapter.Fill(GetDataSetSort, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataSet: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same key query and returns the same dataset shape as GetDataSet; only the error
    ''' message prefix differs.
    ''' </summary>
    Public Shared Function GetRecord( _
     ByVal guidRigModelID As System.Guid) As clsDsRigModel

        Try

            Dim sSql As String _
             = "SELECT " & _
                    "[RigModelID], " & _
                    "[RigNo], " & _
                    "[IsActive] " & _
               "FROM [RigModel] " & _
               "WHERE " & _
                    "[RigModelID] = @RigModelID"

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetRecord = New clsDsRigModel

                        sdaAdapter.Fill(GetRecord, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a dataset of the rows matching every parameter by equality, with no ordering; the
    ''' row order is left to the server. Unlike GetRecordLike, string values also use =, so '%' in a
    ''' value is matched literally.
    ''' </summary>
    Public Shared Function GetRecord( _
     ByVal ParamArray aspParams As SqlParameter()) As clsDsRigModel

        Try

            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                ' Same '@' rule as the LIKE variants: the name is used both as the placeholder
                ' and, trimmed, as the column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If slstSql.Count > 0 Then

                ' No parameters means no WHERE, so the whole table comes back.
                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If

            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetRecord = New clsDsRigModel

                        sdaAdapter.Fill(GetRecord, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Same filter rules as GetDataSetLikeSort (LIKE for strings, = otherwise, AND between
    ''' conditions) but with no ORDER BY, so the row order is left to the server.
    ''' </summary>
    Public Shared Function GetRecordLike( _
     ByVal ParamArray aspParams As SqlParameter()) As clsDsRigModel

        Try

            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only values whose runtime type is String get LIKE. A string that holds a number
                ' still uses LIKE, while Nothing and DBNull.Value use =.
                If TypeOf (spParam.Value) Is String Then

                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            If slstSql.Count > 0 Then

                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If


            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Create the command and add parameter

                Using scCommand As New SqlCommand(sSql, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' Create the database adapter

                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' Fill the data table

                        GetRecordLike = New clsDsRigModel

                        sdaAdapter.Fill(GetRecordLike, "RigModel")

                    End Using

                    ' sdaAdapter

                End Using

                ' scCommand

                scConnection.Close()

            End Using

            ' scConnection

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetRecord: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Select Data Row Methods"

    ''' <summary>
    ''' Runs an unfiltered select on the caller's connection and returns only the first row fetched,
    ''' or Nothing when the table is empty. With no ORDER BY, which row comes first is up to the
    ''' server. The connection is neither disposed nor explicitly opened here; SqlDataAdapter.Fill
    ''' opens a closed connection itself and closes it again afterwards.
    ''' </summary>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection) As clsDBRigModel.clsDrRigModel

        ' Preset so that an empty result falls through and returns Nothing instead of an
        ' unassigned value.
        GetDataRow = Nothing

        Try

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            Using scCommand As New SqlCommand(sSql, scConnection)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    Using dtStatus As New clsDtRigModel

                        ' Fill loads every row of the table into memory even though only one is
                        ' returned.
                        sdaAdapter.Fill(dtStatus)

                        If dtStatus.Rows.Count > 0 Then

                            ' The returned row keeps its Table reference to dtStatus after the
                            ' Using block ends; the other fetched rows are dropped with it.
                            GetDataRow = DirectCast(dtStatus.Rows(0), clsDrRigModel)

                        End If

                    End Using

                    ' dtStatus

                End Using

                ' sdaAdapter

            End Using

            ' scCommand

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapping replaces the original exception type, so callers must inspect
            ' InnerException to tell SQL errors from a bad parameter name.
            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Like the previous GetDataRow but filtered: every parameter is compared with =, conditions
    ''' are joined with AND, and the first matching row or Nothing is returned.
    ''' </summary>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDBRigModel.clsDrRigModel

        GetDataRow = Nothing

        Try

            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Equality only: a string such as "R1%" matches just the literal text R1%.
                slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If slstSql.Count > 0 Then

                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If

            Using scCommand As New SqlCommand(sSql, scConnection)

                ' The parameter objects attached here are the same ones whose names were written
                ' into sSql, so the placeholders always line up.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    Using dtStatus As New clsDtRigModel

                        sdaAdapter.Fill(dtStatus)

                        If dtStatus.Rows.Count > 0 Then

                            ' With several matches, only the first row the server returns is kept;
                            ' there is no ORDER BY to make that choice stable.
                            GetDataRow = DirectCast(dtStatus.Rows(0), clsDrRigModel)

                        End If

                    End Using

                    ' dtStatus

                End Using

                ' sdaAdapter

            End Using

            ' scCommand

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    Public Shared Function GetDataRowLike( _
     ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDBRigModel.clsDrRigModel

        GetDataRowLike = Nothing

        Try

            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same choice as in GetRecordLike: a Nothing or DBNull value takes the = branch.
                If TypeOf (spParam.Value) Is String Then

                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)

                Else

                    slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

                End If

            Next

            If slstSql.Count > 0 Then

                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If


            Using scCommand As New SqlCommand(sSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    Using dtStatus As New clsDtRigModel

                        sdaAdapter.Fill(dtStatus)

                        If dtStatus.Rows.Count > 0 Then

                            ' The result comes from the first row only; further wildcard matches
                            ' are discarded.
                            GetDataRowLike = DirectCast(dtStatus.Rows(0), clsDrRigModel)

                        End If

                    End Using

                    ' dtStatus

                End Using

                ' sdaAdapter

            End Using

            ' scCommand

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the first row whose RigModelID equals the given Guid, or Nothing if there is none,
    ''' using the caller's connection.
    ''' </summary>
    Public Shared Function GetDataRow( _
     ByVal scConnection As SqlConnection, _
     ByVal guidRigModelID As System.Guid) As clsDBRigModel.clsDrRigModel

        GetDataRow = Nothing

        Try

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel] " & _
             "WHERE " & _
                  "[RigModelID] = @RigModelID"

            Using scCommand As New SqlCommand(sSql, scConnection)

                ' The key goes in as a parameter; the WHERE text is fixed.
                scCommand.Parameters.AddWithValue("@RigModelID", guidRigModelID)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    Using dtStatus As New clsDtRigModel

                        sdaAdapter.Fill(dtStatus)

                        If dtStatus.Rows.Count > 0 Then

                            ' A key with no row leaves the Nothing set at the start of the
                            ' function.
                            GetDataRow = DirectCast(dtStatus.Rows(0), clsDrRigModel)

                        End If

                    End Using

                    ' dtStatus

                End Using

                ' sdaAdapter

            End Using

            ' scCommand

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataRow: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Select Data Table Methods"

    ''' <summary>
    ''' Fills a new clsDtRigModel with every row of the table using the caller's connection, in no
    ''' guaranteed order. An empty table yields an empty clsDtRigModel, not Nothing.
    ''' </summary>
    Public Shared Function GetDataTable( _
     ByVal scConnection As SqlConnection) As clsDtRigModel

        Try

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            Using scCommand As New SqlCommand(sSql, scConnection)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    GetDataTable = New clsDtRigModel

                    ' The new table is assigned to the function name before Fill, but a failure in
                    ' Fill throws, so callers never receive a partly filled table.
                    sdaAdapter.Fill(GetDataTable)

                End Using

                ' sdaAdapter

            End Using

            ' scCommand


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Same as the unfiltered GetDataTable, but ordered by the validated strOrderBy. The sort text
    ''' comes before the connection in the argument list, the reverse of the other connection-based
    ''' methods.
    ''' </summary>
    Public Shared Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlConnection) As clsDtRigModel

        Try

            ' Validation happens before the SQL is built, so a rejected expression never reaches
            ' the connection.
            If Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel] " & _
             "ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(sSql, scConnection)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    GetDataTableSort = New clsDtRigModel

                    sdaAdapter.Fill(GetDataTableSort)

                End Using

                ' sdaAdapter

            End Using

            ' scCommand


        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Fills a clsDtRigModel with all rows matching every parameter by equality, joined with AND.
    ''' An empty parameter list returns the whole table, the same as the one-argument overload.
    ''' </summary>
    Public Shared Function GetDataTable( _
     ByVal scConnection As SqlConnection, _
     ByVal ParamArray aspParams As SqlParameter()) As clsDtRigModel

        Try

            Dim slstSql As New List(Of String)

            Dim sSql As String = _
             "SELECT " & _
                  "[RigModelID], " & _
                  "[RigNo], " & _
                  "[IsActive] " & _
             "FROM [RigModel]"

            ' Build the Where statement

            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings are compared with = here; this class's Like methods are the ones that
                ' switch to LIKE.
                slstSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If slstSql.Count > 0 Then

                sSql += " WHERE " & Microsoft.VisualBasic.Join(slstSql.ToArray, " AND ")

            End If

            Using scCommand As New SqlCommand(sSql, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' Create the database adapter

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    ' Fill the data table

                    GetDataTable = New clsDtRigModel

                    ' Returns every matching row, unlike the GetDataRow overloads, which keep only
                    ' the first.
                    sdaAdapter.Fill(GetDataTable)

                End Using

                ' sdaAdapter

            End Using

            ' scCommand

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDBRigModel.GetDataTable: Error retrieving data from table ""RigModel"": " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class

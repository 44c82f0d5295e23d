' Reads rows of the mManufactoryRecord table, always the three columns ManufactureRecordID,
' ConnoteNo and MDRReference, into a new clsDsmManufactoryRecord data set or, in GetDataRow, into
' a single typed row. Each data set method builds its SELECT text, opens its own connection from
' g_strConnectionString, fills a fresh data set through a SqlDataAdapter and returns it, so no
' state is kept between calls. Filters come either from a Guid value or from caller-built
' SqlParameter objects whose names also serve as column names. The Sort variants append caller
' text as ORDER BY only after it matches mc_strOrderByPattern. Any failure other than a thread
' abort is rethrown as an ApplicationException that carries the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmManufactoryRecord

    ' A comma-separated list of column names, each optionally qualified and optionally followed
    ' by ASC or DESC.
    Private Const mc_strOrderByPattern As String = "^\s*(?:(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?(?:\s*,\s*(?:\[\w+\]|\w+)(?:\.(?:\[\w+\]|\w+))*(?:\s+(?i:ASC|DESC))?)*)?\s*$"

    ''' <summary>
    ''' Returns every row of the table with no filter or ordering, so the row order is whatever SQL
    ''' Server chooses; an empty table still yields a data set, not Nothing.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            ' The connection lives only for this call; the nested Using blocks dispose the
            ' adapter, command and connection in reverse order even when Fill throws, and the
            ' explicit Close only releases the connection a moment before the outer Using would.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        ' A new data set is created on every call, so the caller owns the returned
                        ' instance and changes to it do not affect later calls.
                        dsDataSet = New clsDsmManufactoryRecord

                        ' Rows go into the data set's table named mManufactoryRecord; if the data
                        ' set held no table of that name, Fill would create one, so this string
                        ' must match the table that callers read back.
                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort is not wrapped in the ApplicationException
            ' below.
            Throw
        Catch ex As Exception
            ' Every other failure, from opening the connection to Fill, is wrapped with the table
            ' name and the inner message, and the original exception stays reachable through
            ' InnerException.
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        ' Reached only when the Try block finished without throwing, so dsDataSet is assigned
        ' here.
        Return dsDataSet

    End Function

    ''' <summary>
    ''' Same query as the parameterless GetDataSet, plus caller-supplied sort text; that text is
    ''' spliced into the SQL rather than bound, so the pattern check is the only thing limiting it
    ''' to column names.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            ' The pattern allows only a comma-separated list of column names, each optionally
            ' followed by ASC or DESC. An empty string also passes and leaves the rows unsorted.
            ' A Nothing value makes Regex.IsMatch throw, which surfaces through the general Catch
            ' below as an ApplicationException.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mc_strOrderByPattern) Then
                ' This exception is itself caught by the general Catch below and wrapped again, so
                ' callers see the pattern message inside the outer message and as InnerException.
                Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' With strOrderBy "[ConnoteNo] DESC" the next line turns this into "SELECT ... FROM
            ' [mManufactoryRecord] ORDER BY [ConnoteNo] DESC".
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            ' A string of only spaces passes the pattern but has length zero after Trim, so no
            ' ORDER BY is added; otherwise the untrimmed text is appended exactly as given.
            If strOrderBy.Trim.Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters themselves: each parameter's name without its
    ''' @ is taken as the column, so the caller picks columns by naming parameters after them.
    ''' Called with no arguments, the array is empty, no WHERE is added and every row comes back.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            ' Passing Nothing instead of an array, or an array with a Nothing element, raises a
            ' NullReferenceException here, which the general Catch wraps.
            For Each spSQLParameter In aspParams
                ' The leading @ is required because the same name is used twice, once as the bound
                ' parameter and once, stripped, as the column name.
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                ' Trim removes @ from both ends, so "@ConnoteNo" gives "[ConnoteNo] = @ConnoteNo";
                ' with a second parameter "@MDRReference" the Join below produces "WHERE
                ' [ConnoteNo] = @ConnoteNo AND [MDRReference] = @MDRReference".
                slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
            Next
            ' Conditions are gathered first and joined once, so the WHERE keyword is written only
            ' when at least one parameter was passed.
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same objects that named the columns are bound here, so names and values
                    ' stay in step; ADO.NET refuses a SqlParameter that still belongs to another
                    ' command's collection, so each call needs its own parameter objects.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Combines the equality filter of the ParamArray GetDataSet with validated sort text; an empty
    ''' strOrderBy and no parameters return all rows unsorted.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            For Each spSQLParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
            Next
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            ' The WHERE clause must be appended before this check and the ORDER BY text, because
            ' SQL Server needs WHERE ahead of ORDER BY. The pattern allows only a list of column
            ' names with ASC or DESC, so "[ConnoteNo] DESC, [MDRReference]" passes and anything
            ' with quotes, semicolons, dashes or other words is rejected.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mc_strOrderByPattern) Then
                Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' Appended after the WHERE text, giving for example "... WHERE [ConnoteNo] =
            ' @ConnoteNo ORDER BY [MDRReference] DESC".
            If strOrderBy.Trim.Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            For Each spSQLParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                ' The choice follows the runtime type of Value, not SqlDbType: a Guid or number
                ' gets "=", a String gets LIKE, and a Value of Nothing or DBNull is not a String
                ' and also gets "=".
                If TypeOf (spSQLParameter.Value) Is String Then
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' The LIKE filter of GetDataSetLike followed by the ORDER BY handling of the other sorting
    ''' overloads, in that order.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            For Each spSQLParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                If TypeOf (spSQLParameter.Value) Is String Then
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            ' Checked after the WHERE text is built but before any connection is opened, so
            ' rejected sort text never reaches the server.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mc_strOrderByPattern) Then
                Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            If strOrderBy.Trim.Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Fetches the rows whose ManufactureRecordID equals the given Guid; the SQL text is fixed and
    ''' only the value is bound.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal guidManufactureRecordID As Guid) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the parameter type from the Guid, so the value is sent
                    ' as a uniqueidentifier.
                    scCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Same lookup as GetDataSet(Guid) with validated sort text; here the pattern is checked before
    ''' the SQL string is even built.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidManufactureRecordID As Guid) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, mc_strOrderByPattern) Then
                Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"
            ' The ORDER BY follows the fixed WHERE, e.g. "... WHERE [ManufactureRecordID] =
            ' @ManufactureRecordID ORDER BY ConnoteNo".
            If strOrderBy.Trim.Length > 0 Then strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataSet: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function


    ''' <summary>
    ''' Runs the same query as GetDataSet(Guid) and returns the whole data set, not one row; only
    ''' the method name in the error message differs.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal guidManufactureRecordID As Guid) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord] WHERE [ManufactureRecordID] = @ManufactureRecordID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@ManufactureRecordID", guidManufactureRecordID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Same equality filter as the ParamArray GetDataSet, with failures reported under the
    ''' GetRecord name.
    ''' </summary>
    Public Shared Overloads Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            For Each spSQLParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
            Next
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Same LIKE-or-equals filter as GetDataSetLike, with failures reported under the GetRecord
    ''' name.
    ''' </summary>
    Public Shared Overloads Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DigitalPilingSystem.clsDsmManufactoryRecord

        Dim dsDataSet As clsDsmManufactoryRecord

        Try
            Dim slstParts As New List(Of String)
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            Dim spSQLParameter As SqlParameter
            For Each spSQLParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                If TypeOf (spSQLParameter.Value) Is String Then
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    slstParts.Add("[" & spSQLParameter.ParameterName.Trim("@"c) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If slstParts.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(slstParts.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        dsDataSet = New clsDsmManufactoryRecord

                        sdaAdapter.Fill(dsDataSet, "mManufactoryRecord")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetRecord: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Unlike the other methods this one uses the caller's connection and neither opens nor closes
    ''' it itself: Fill opens a closed connection for the call and closes it afterwards, and leaves
    ''' an already open one open.
    ''' </summary>
    Public Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As clsDBmManufactoryRecord.clsDrmManufactoryRecord

        Dim drmDataRow As clsDBmManufactoryRecord.clsDrmManufactoryRecord = Nothing

        Try
            Dim strSQL As String = "SELECT [ManufactureRecordID], [ConnoteNo], [MDRReference] FROM [mManufactoryRecord]"
            ' No WHERE clause, so the result is the first row of the whole table in whatever order
            ' the server returns.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Using dtTable As New clsDBmManufactoryRecord.clsDtmManufactoryRecord

                        ' The typed table is filled directly, without a data set, because the cast
                        ' below needs its rows as clsDrmManufactoryRecord.
                        sdaAdapter.Fill(dtTable)
                        ' An empty table leaves drmDataRow as Nothing, so callers must check for
                        ' Nothing rather than expect an exception.
                        If dtTable.Rows.Count > 0 Then
                            drmDataRow = CType(dtTable.Rows(0), clsDBmManufactoryRecord.clsDrmManufactoryRecord)
                        End If

                    End Using

                End Using
            End Using

            ' Returned from inside the Try; any exception skips this line and is wrapped by the
            ' Catch below instead.
            Return drmDataRow

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBmManufactoryRecord.GetDataRow: Error retrieving data from table ""mManufactoryRecord"": " & ex.Message, ex)
        End Try

    End Function

End Class

' Reads rows of the RakeCorrection table into a new clsDsRakeCorrection dataset or into a single
' typed row, and every query selects the same three columns. Filtered overloads turn each
' SqlParameter name into a test on the column of the same name, joined with AND, then attach those
' same parameter objects to the command so the values travel as parameters. Sorted overloads
' append the caller's ORDER BY text after any WHERE clause. Dataset methods open their own
' connection from g_strConnectionString, while the row methods run on a connection the caller
' supplies. Every method rethrows ThreadAbortException as is and wraps any other failure in an
' ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBRakeCorrection


#Region "Select Methods"

#Region "Get Data Methods"

    ''' <summary>
    ''' Returns every row of the table sorted by strOrderBy, which is pasted into the SQL exactly as
    ''' written, so it must be valid ORDER BY text such as "[PileNumber] DESC"; an empty string
    ''' leaves a bare ORDER BY and the server rejects the statement.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDsRakeCorrection

        Try

            Dim sql As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection] ORDER BY " & strOrderBy

            ' The connection lives only for this call; the filled dataset holds its own copy of
            ' the rows, so it stays usable after the connection is closed and disposed.
            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(sql, scCN)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        ' Fill loads the result into the dataset table named RakeCorrection; when
                        ' nothing matches, that table is simply empty and the dataset is still
                        ' returned rather than Nothing.
                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                ' Closing here releases the connection before the dataset is handed back; the
                ' Using block then disposes it.
                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            ' A thread abort is rethrown untouched so it is not hidden inside the
            ' ApplicationException built below.
            Throw

        Catch exException As Exception

            ' Any other failure, including a syntax error caused by strOrderBy, is wrapped with
            ' the table name and the original message, and the original exception stays reachable
            ' as InnerException.
            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

    End Function

    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                ' Without the '@' the right-hand side would be read by SQL as a column name rather
                ' than a parameter, so such a name is refused; this exception is caught by the
                ' general handler below and reaches the caller wrapped in a second
                ' ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends, so the bracketed column name is the parameter
                ' name without its marker; it must name a real column or the server reports an
                ' invalid column when the command runs.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' An empty list means no filter at all, so no WHERE keyword is added.
            If lstWhere.Count > 0 Then
                ' Because the conditions are joined with " AND ", a row is returned only if it
                ' satisfies every parameter.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    ' The caller's own SqlParameter objects are added to this command; ADO.NET
                    ' refuses a parameter that already belongs to another command's collection, so
                    ' callers should pass new parameter objects on each call.
                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        ' The typed dataset is created only after the command is ready, and it is
                        ' filled under the same table name as in the unfiltered query.
                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

    End Function

    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' SQL requires ORDER BY to follow WHERE, which is why it is appended only after the
            ' conditions are built; strOrderBy is inserted as text, not as a parameter.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        ' Rows arrive in the requested order, and the dataset table keeps that
                        ' order.
                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

    End Function


    ''' <summary>
    ''' Like the parameter overload of GetDataSet, but string values are matched with LIKE, so the
    ''' caller supplies any wildcards: a value of "12%" matches values starting with 12, while a
    ''' string without % or _ behaves as an exact match.
    ''' </summary>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the parameter's Value at this moment; a Value of Nothing,
                ' DBNull or any non-string type such as a Guid or a number falls to the equality
                ' branch.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        ' Zero matches leave the RakeCorrection table empty rather than causing an
                        ' error.
                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataSetLike with the trailing ORDER BY of GetDataSetSort;
    ''' the string-versus-other test for each parameter is the same.
    ''' </summary>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort text follows the WHERE clause, or follows the table name directly when no
            ' parameters were passed.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

    End Function

#End Region

#Region "Get Record Methods"


    ''' <summary>
    ''' Fetches the row whose RakeCorrectionID equals the given Guid into a new dataset; when no row
    ''' has that ID, the returned dataset's table is empty.
    ''' </summary>
    Public Shared Function GetDataSet( _
        ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM " & _
             "[RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    ' AddWithValue infers the SQL type from the Guid, giving a uniqueidentifier
                    ' parameter whose name matches the one written in the WHERE text.
                    scCM.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

    End Function

    ''' <summary>
    ''' Same ID lookup with strOrderBy appended; the ID filter decides which rows come back, and the
    ''' sort only orders them.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM " & _
             "[RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID" & " ORDER BY " & strOrderBy

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataSet: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

    End Function

    ''' <summary>
    ''' Runs exactly the same query as the Guid overload of GetDataSet and also returns a whole
    ''' dataset; only the method name in its error message differs.
    ''' </summary>
    Public Shared Function GetRecord( _
       ByVal guidRakeCorrectionID As System.Guid) As clsDsRakeCorrection

        Try

            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM " & _
             "[RakeCorrection] WHERE [RakeCorrectionID] = @RakeCorrectionID"

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddWithValue("@RakeCorrectionID", guidRakeCorrectionID)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same equality filter as the parameter overload of GetDataSet: conditions joined
    ''' by AND, no WHERE when no parameters are given, and a full dataset returned rather than a
    ''' single row.
    ''' </summary>
    Public Shared Function GetRecord( _
     ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each name becomes both the column and the parameter placeholder, so
                ' "@PileNumber" yields "[PileNumber] = @PileNumber".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

    End Function

    ''' <summary>
    ''' LIKE form of GetRecord: string parameter values need their own wildcards, and all other
    ''' values are compared with equals.
    ''' </summary>
    Public Shared Function GetRecordLike( _
       ByVal ParamArray aspParams() As SqlParameter) As clsDsRakeCorrection

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value containing no wildcard still goes through LIKE, which then
                ' matches only that exact text.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCN As New SqlConnection(g_strConnectionString)

                scCN.Open()

                Dim dsRakeCorrection As clsDsRakeCorrection

                Using scCM As New SqlCommand(strSQL, scCN)

                    scCM.Parameters.AddRange(aspParams)

                    Using sdaDA As New SqlDataAdapter(scCM)

                        dsRakeCorrection = New clsDsRakeCorrection

                        sdaDA.Fill(dsRakeCorrection, "RakeCorrection")

                    End Using

                End Using

                scCN.Close()

                Return dsRakeCorrection

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetRecord: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

    End Function

#End Region

#Region "Get Data Row Methods"

    ''' <summary>Get the first clsDrRakeCorrection DataRow from table</summary>
    ''' <param name="scConnection">SqlConnection to database</param>
    ''' <returns>clsDrRakeCorrection DataRow, or Nothing if not found</returns>
    Public Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection) As clsDBRakeCorrection.clsDrRakeCorrection

        ' Stays Nothing unless the query returns a row, which is how callers tell "not found"
        ' apart from a result.
        Dim drRow As clsDBRakeCorrection.clsDrRakeCorrection = Nothing

        Try

            'SQL statement including Primary Key  (do not use * )
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"

            ' The command uses the caller's connection and does not open or close it itself;
            ' SqlDataAdapter.Fill opens a closed connection for the call and closes it afterwards,
            ' and leaves an open one open.
            Using scCM As New SqlCommand(strSQL, scConnection)

                Using sdaDA As New SqlDataAdapter(scCM)

                    Using dtTable As New clsDBRakeCorrection.clsDtRakeCorrection

                        ' The whole table is loaded even though only one row is kept.
                        sdaDA.Fill(dtTable)

                        ' Without ORDER BY the server decides which row comes first, so the
                        ' returned row is not tied to any column order.
                        If dtTable.Rows.Count > 0 Then

                            ' The assignment narrows DataRow to clsDrRakeCorrection, which
                            ' succeeds only if clsDtRakeCorrection creates rows of that type.
                            drRow = dtTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: " & _
             "Error retrieving data from table ""RakeCorrection"": " & _
              exException.Message, exException)

        End Try

        ' Reached only when no exception was thrown, and returns either the first row or Nothing.
        Return drRow

    End Function


    ''' <summary>Get the first clsDrRakeCorrection DataRow from table that matches the given parameters</summary>
    ''' <param name="scConnection">SqlConnection to database</param>
    ''' <returns>clsDrRakeCorrection DataRow, or Nothing if not found</returns>
    Public Shared Function GetDataRow( _
        ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDBRakeCorrection.clsDrRakeCorrection

        Dim drRow As clsDBRakeCorrection.clsDrRakeCorrection = Nothing

        Try

            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [RakeCorrectionID], [PileNumber], [RakeCorrection] FROM [RakeCorrection]"
            ' Builds the same AND-joined equality filter as the parameter overload of GetDataSet;
            ' with an empty parameter list, this overload returns the first row of the whole
            ' table, like the one above.
            For Each spParam As SqlParameter In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCM As New SqlCommand(strSQL, scConnection)

                ' As in the dataset methods, the parameters join this command's collection, so
                ' each SqlParameter object can be used in only one call.
                scCM.Parameters.AddRange(aspParams)

                Using sdaDA As New SqlDataAdapter(scCM)

                    Using dtTable As New clsDBRakeCorrection.clsDtRakeCorrection

                        ' Every matching row is loaded, but any after the first are discarded
                        ' without error.
                        sdaDA.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then

                            drRow = dtTable.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException

            Throw

        Catch exException As Exception

            ' The missing-'@' check above is wrapped here too, so that error reaches the caller as
            ' the InnerException of this one.
            Throw New ApplicationException("clsDBRakeCorrection.GetDataRow: " &
             "Error retrieving data from table ""RakeCorrection"": " &
              exException.Message, exException)

        End Try

        ' Nothing here means no row matched all the parameters.
        Return drRow

    End Function

#End Region

#End Region

End Class

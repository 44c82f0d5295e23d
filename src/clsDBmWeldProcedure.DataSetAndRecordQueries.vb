Imports System.Data.SqlClient
Imports DigitalPilingSystem.clsDBmWeldProcedure
Imports DigitalPilingSystem.clsDsmWeldProcedure
Partial Friend NotInheritable Class clsDBmWeldProcedure
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        ' Every failure below ends in a throw, so on a normal return this always holds a new
        ' DataSet.
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                ' The name is also used as the placeholder in the WHERE text, so without the "@"
                ' it would be read as a column rather than a parameter.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name without its "@", so each parameter must be
                ' named exactly after a column. For example, "@WeldProcedure" yields
                ' "[WeldProcedure] = @WeldProcedure". Trim removes every leading and trailing "@".
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                ' All conditions are joined with AND. With no parameters there is no WHERE, and
                ' every row is returned.
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                ' The nesting disposes the adapter and the command before the connection is
                ' closed.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create the data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        ' The table name decides which table of the DataSet receives the rows; a
                        ' name not already in the DataSet would make Fill add a new table. When no
                        ' rows match, the DataSet still comes back holding an empty table, not
                        ' Nothing.
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that thread aborts are not wrapped into ApplicationException
            ' by the general Catch below.
            Throw

        Catch ex As Exception
            ' Any other failure, including a bad parameter name, comes out as ApplicationException
            ' with the original kept as InnerException.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views. You can supply a string to sort by.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Add sort.
            strSQL = strSQL & " ORDER BY " & BuildOrderByAllowingTablePrefix(strOrderBy)

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create the data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses LIKE comparison for strings, = for non-strings.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim dtWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value is used as a LIKE pattern, so %, _ and [ in it act as pattern
                ' characters, and the caller must add any wildcards wanted. A DBNull or non-string
                ' value gets "=", and "= NULL" matches no row.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dtWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dtWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dtWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses LIKE comparison for strings, = for non-strings. You can supply a string to sort by.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim dtWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice is made on the runtime type of Value, not on SqlDbType, so the value
                ' must be set before the call. The LIKE rules are the same as in GetDataSetLike.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Add sort.
            strSQL = strSQL & " ORDER BY " & BuildOrderByAllowingTablePrefix(strOrderBy)

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dtWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dtWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dtWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses = for all comparisons. This signature is appropriate for tables with a unique ID.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSet(ByVal guidWeldProcedureID As Guid) As clsDsmWeldProcedure
        ' An ID with no matching row gives a DataSet with an empty table, not Nothing.
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses = for all comparisons. This signature is appropriate for tables with a unique ID. You can supply a string to sort by.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidWeldProcedureID As Guid) As clsDsmWeldProcedure
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID" & " ORDER BY " & BuildOrderByAllowingTablePrefix(strOrderBy)

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataSet: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses = for all comparisons. This signature is appropriate for tables with a unique ID.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetRecord(ByVal guidWeldProcedureID As Guid) As clsDsmWeldProcedure
        ' This is the same query as GetDataSet(Guid), and the result is a DataSet, not a single
        ' row.
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] WHERE [WeldProcedureID] = @WeldProcedureID"

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddWithValue("@WeldProcedureID", guidWeldProcedureID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses = for all comparisons.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim dsWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Nothing here limits the result to one row; every row matching all parameters is
                ' filled into the DataSet.
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create the data set and fill with data.
                        dsWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dsWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        Return dsWeldProcedure
    End Function
    ''' <summary>
    ''' Gets a DataSet containing the data from tables and views.
    ''' Uses LIKE comparison for strings, = for non-strings.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>It is best to use the same data structure (DataSet) for all database access.</remarks>
    Public Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDsmWeldProcedure
        Dim dtWeldProcedure As clsDsmWeldProcedure = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Construct Where clause, starting with parameters.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Same rule as GetDataSetLike: strings compare with LIKE, everything else with =.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Create a connection and a data adapter.
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Open connection within Using block so it is closed even if error occurs.
                scConnection.Open()


                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Add parameters so SQL injection is not possible.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Create data set and fill with data.
                        dtWeldProcedure = New clsDsmWeldProcedure
                        sdaAdapter.Fill(dtWeldProcedure, "mWeldProcedure")
                    End Using
                End Using

                ' Close connection within Using block.
                scConnection.Close()
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetRecord: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try

        ' Return rows.
        Return dtWeldProcedure
    End Function

    ''' <summary>
    ''' Gets top row of the DataTable with all columns populated.
    ''' If no data returns a row, it returns Nothing. Uses the Data Row Manager (data row subclasses.)
    ''' </summary>
    ''' <param name="scConnection">Database connection to work in</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrmWeldProcedure
        ' The caller owns scConnection; this method neither opens nor closes it.
        ' SqlDataAdapter.Fill opens a closed connection and closes it again, so either state
        ' works.
        GetDataRow = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' Create data adapter.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Create data table and fill with data.
                    Using dtWeldProcedure As New clsDtmWeldProcedure
                        ' Without ORDER BY the server guarantees no row order, so the "top row" is
                        ' whichever row comes back first. No rows leaves the result as Nothing.
                        sdaAdapter.Fill(dtWeldProcedure)

                        ' Check there is at least one row.
                        If dtWeldProcedure.Rows.Count > 0 Then

                            ' Return top row.
                            GetDataRow = CType(dtWeldProcedure.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' A failure on the caller's connection is wrapped the same way, and the connection is
            ' left in whatever state the failure left it.
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try
    End Function
    ''' <summary>
    ''' Gets top row of the DataTable with all columns populated.
    ''' If no data returns a row, it returns Nothing. Uses the Data Row Manager (data row subclasses.)
    ''' </summary>
    ''' <param name="scConnection">Database connection to work in</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrmWeldProcedure
        ' The connection rule is the same as in the overload above. Here every parameter is
        ' compared with =, never LIKE.
        GetDataRow = Nothing

        Try

            ' Initialize variables.
            Dim strSQL As String
            Dim strWhereClause As New List(Of String)

            ' Setup the SQL Select statement.
            strSQL = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure]"

            ' The "@" check and the column naming rule are the same as in GetDataSet; with no
            ' parameters this reads the whole table and keeps only the first row returned.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add Where clause to SQL statement.
            If strWhereClause.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            ' Create data adapter.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Add parameters so SQL injection is not possible.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Create data table and fill with data.
                    Using dtWeldProcedure As New clsDtmWeldProcedure
                        sdaAdapter.Fill(dtWeldProcedure)

                        ' Check there is at least one row.
                        If dtWeldProcedure.Rows.Count > 0 Then

                            ' Return top row.
                            GetDataRow = CType(dtWeldProcedure.Rows(0), clsDrmWeldProcedure)
                        End If
                    End Using
                End Using
            End Using


        Catch exThread As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDBmWeldProcedure.GetDataRow: Error retrieving data from table ""mWeldProcedure"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Builds an ORDER BY list from a sort string made of table columns, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function BuildOrderByAllowingTablePrefix(ByVal strOrderBy As String) As String
        ' Only these two column names can appear in ORDER BY, so the sort string is never pasted
        ' into the SQL as given; each term is rebuilt from this list. For example "weldprocedure
        ' desc, [mWeldProcedure].[WeldProcedureID]" becomes "[WeldProcedure] DESC,
        ' [WeldProcedureID]".
        Dim astrColumns() As String = {"WeldProcedureID", "WeldProcedure"}
        Dim strTerms As New List(Of String)

        ' A null sort string fails here on Split, and the calling method's Catch turns that into
        ' an ApplicationException. An empty string, or the empty term after a trailing comma,
        ' splits into no tokens and is rejected below.
        For Each strPart As String In strOrderBy.Split(","c)
            ' Runs of spaces or tabs count as one separator, so "WeldProcedure   DESC" is
            ' accepted. Three or more tokens, such as "WeldProcedure DESC X", are rejected.
            Dim astrTokens() As String = strPart.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim astrNameParts() As String = astrTokens(0).Split("."c)
            ' A name may be qualified only by this table, with or without brackets.
            ' "dbo.mWeldProcedure.WeldProcedure" has three parts and is rejected, as is any other
            ' table prefix.
            If astrNameParts.Length > 2 OrElse (astrNameParts.Length = 2 AndAlso Not String.Equals(astrNameParts(0).Trim("["c, "]"c), "mWeldProcedure", StringComparison.OrdinalIgnoreCase)) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Trim strips every leading and trailing bracket, so "[[WeldProcedure]]" also resolves
            ' to WeldProcedure.
            Dim strName As String = astrNameParts(astrNameParts.Length - 1).Trim("["c, "]"c)
            Dim strColumn As String = Nothing
            For Each strCandidate As String In astrColumns
                ' The match ignores case, and the spelling from the list, not the caller's, is
                ' what goes into the SQL.
                If String.Equals(strCandidate, strName, StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strCandidate
                End If
            Next
            ' The error reports the name after brackets and any table prefix have been removed.
            If strColumn Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & strName)
            End If

            ' With no direction the term is emitted bare, which SQL Server sorts ascending.
            Dim strDirection As String = ""
            If astrTokens.Length = 2 Then
                If String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrTokens(1))
                End If
            End If

            strTerms.Add("[" & strColumn & "]" & strDirection)
        Next

        ' Terms keep the order given, joined with ", ".
        Return Join(strTerms.ToArray(), ", ")
    End Function

End Class

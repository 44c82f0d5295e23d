Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBmWelderName

    ' **********************************************************************************************
    '   GetDataSet
    '
    '   Description:
    '     Get a typed dataset of the all records.
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsmWelderName
        ' Reads every row with no filter and no ORDER BY, so row order is whatever SQL Server
        ' returns. An empty table gives a dataset with an empty mWelderName table, not an error.
        Try
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            ' stTransaction must be Nothing or belong to scConnection. When scConnection has an
            ' open transaction, SqlCommand refuses to run without it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    ' Rows are added to the table named "mWelderName" in the typed dataset. A
                    ' different name here would make Fill create a separate untyped table.
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrown as is, so an abort keeps its own type instead of being wrapped in
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' Every other failure, including a closed connection, is wrapped. The original
            ' exception is kept as InnerException.
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSetSort
    '
    '   Description:
    '     Get a typed dataset for all records, ordered by the specifed column(s)
    '
    '   Parameters:
    '     strOrderBy    = The ORDER BY clause
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsmWelderName
        Try
            ' strOrderBy follows ORDER BY exactly as written, so it must be a sort list for this
            ' table, such as "[SortOrder], [WelderName] DESC". An empty string leaves ORDER BY
            ' with nothing after it, and the query fails.
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName] ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSet
    '
    '   Description:
    '     Get a typed dataset for all records matching the specified query parameters.
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            ' Each parameter both supplies a value and names a column. An empty array adds no
            ' WHERE clause, so all rows are returned.
            For Each spParam As SqlParameter In aspParams
                ' This check runs before any SQL is built. Its ApplicationException is caught
                ' below and wrapped a second time.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The column name is the parameter name with '@' trimmed from both ends, so
                ' "@WelderName" gives "[WelderName] = @WelderName".
                strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            ' Conditions are joined with AND. With "@WelderName" and "@SortOrder" the query ends
            ' "WHERE [WelderName] = @WelderName AND [SortOrder] = @SortOrder".
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects are added to this command. A SqlParameter can
                ' belong to only one parameter collection at a time.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSetSort
    '
    '   Description:
    '     Get a typed dataset for all records matching the specified query parameters, ordered by 
    '     the specifed column(s)
    '
    '   Parameters:
    '     strOrderBy    = The ORDER BY clause
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")
            ' ORDER BY is appended after the WHERE clause, as SQL requires. strOrderBy follows the
            ' same rules as in the unfiltered GetDataSetSort.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSetLike
    '
    '   Description:
    '     Get a typed dataset for all records matching the specified query parameters. If a 
    '     parameter value is a string, the LIKE operator is used, otherwise the equality
    '     operator is used.
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator depends on the value's runtime type, not on SqlDbType. A String
                ' value uses LIKE, so the caller supplies any wildcards, such as "Sm%". Numbers
                ' and DBNull use "=".
                If TypeOf spParam.Value Is String Then _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
                Else _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSetLikeSort
    '
    '   Description:
    '     Get a typed dataset for all records matching the specified query parameters, ordered by
    '     the specifed column(s). If a parameter value is a string, the LIKE operator is used,
    '     otherwise the equality operator is used.
    '
    '   Parameters:
    '     strOrderBy    = The ORDER BY clause
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Same LIKE or equality rule as GetDataSetLike.
                If TypeOf spParam.Value Is String Then _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
                Else _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")
            ' ORDER BY must come after the WHERE clause. strOrderBy follows the same rules as in
            ' GetDataSetSort.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetDataSet
    '
    '   Description:
    '     Get a typed dataset containing a single record, based on the table's primary key.
    '
    '   Parameters:
    '     scConnection   = The connection to use. The connection must be valid and open.
    '     stTransaction  = The transaction to use, or Nothing if not transacted.
    '     strWelderName  = The table's primary key.
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String) As clsDsmWelderName
        Try
            ' Looks up one name. A name that is not in the table gives an empty table rather than
            ' an error.
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName] WHERE [WelderName] = @WelderName"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers NVarChar from the String. A Nothing name leaves the
                ' parameter without a value, so the command fails and is reported through the
                ' ApplicationException below.
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataSet: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetRecord
    '
    '   Description:
    '     Get a strongly-typed dataset containing a single record, based on the table's primary 
    '     key.
    '
    '   Parameters:
    '     scConnection   = The connection to use. The connection must be valid and open.
    '     stTransaction  = The transaction to use, or Nothing if not transacted.
    '     strWelderName  = The table's primary key.
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String) As clsDsmWelderName
        Try
            ' Same query and result as the key-based GetDataSet. Only the method name in the error
            ' message differs.
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName] WHERE [WelderName] = @WelderName"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetRecord
    '
    '   Description:
    '     Get a strongly-typed dataset containing all records matching the specified query 
    '     parameters.
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            For Each spParam As SqlParameter In aspParams
                ' Same rule as GetDataSet with parameters: "@Name" must match a column of
                ' mWelderName, and an empty array returns all rows.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   GetRecordLike
    '
    '   Description:
    '     Get a strongly-typed dataset containing all records matching the specified query 
    '     parameters. If a parameter value is a string, the LIKE operator is used, otherwise
    '     the equality operator is used.
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     aspParams     = The query parameters
    '
    '   Returns:
    '     A strongly-typed instance of clsDsmWelderName
    ' **********************************************************************************************
    Public Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsmWelderName
        Try
            Dim strWhereParts As New List(Of String)()
            Dim strSQL As String = "SELECT [WelderName], [SortOrder] FROM [mWelderName]"
            For Each spParam As SqlParameter In aspParams
                ' String values use LIKE and other values use "=", as in GetDataSetLike.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName) _
                Else _
                    strWhereParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParts.Count > 0 Then _
                strSQL &= " WHERE " & Join(strWhereParts.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New clsDsmWelderName()
                    sdaDataAdapter.Fill(dsDataSet, "mWelderName")
                    Return dsDataSet
                End Using
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetRecord: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

    ' **********************************************************************************************
    '   Delete
    '
    '   Description:
    '     Delete a specific record, based on the table's primary key
    '
    '   Parameters:
    '     strWelderName = The table's primary key.
    ' **********************************************************************************************
    Public Overloads Shared Sub Delete(ByVal strWelderName As String)
        Try
            Dim strSQL As String = "DELETE FROM [mWelderName] WHERE [WelderName] = @WelderName"
            ' Opens its own connection from g_strConnectionString, so the delete is not part of
            ' any caller's transaction. It takes effect as soon as the statement completes.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                    ' The affected row count is not checked, so deleting a name that is not in the
                    ' table completes without error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Delete: Error deleting data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub


    ' **********************************************************************************************
    '   Delete
    '
    '   Description:
    '     Delete a specific record, based on the table's primary key
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     strWelderName = The table's primary key.
    ' **********************************************************************************************
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal strWelderName As String)
        Try
            Dim strSQL As String = "DELETE FROM [mWelderName] WHERE [WelderName] = @WelderName"
            ' No transaction is passed. If scConnection has an open transaction, SqlCommand throws
            ' and the error is wrapped below, so use the overload that takes stTransaction in that
            ' case.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Delete: Error deleting data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub


    ' **********************************************************************************************
    '   Delete
    '
    '   Description:
    '     Delete a specific record, based on the table's primary key
    '
    '   Parameters:
    '     scConnection  = The connection to use. The connection must be valid and open.
    '     stTransaction = The transaction to use, or Nothing if not transacted.
    '     strWelderName = The table's primary key.
    ' **********************************************************************************************
    Public Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWelderName As String)
        Try
            Dim strSQL As String = "DELETE FROM [mWelderName] WHERE [WelderName] = @WelderName"
            ' stTransaction must belong to scConnection. The delete is undone if the caller rolls
            ' the transaction back.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@WelderName", strWelderName)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.Delete: Error deleting data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Sub

    Public Shared Function GetWelderName() As DataTable
        Try
            Dim strSQL As String
            ' Rows come back in SortOrder order. Rows with equal SortOrder have no defined order
            ' between them.
            strSQL = "SELECT [WelderName], [SortOrder] FROM [mWelderName] ORDER BY [SortOrder]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                        ' This is a plain DataTable, not the typed table, so rows are DataRow and
                        ' columns are read by name.
                        Dim dtDataTable As New DataTable("mWelderName")
                        sdaDataAdapter.Fill(dtDataTable)
                        ' Assigning the function name sets the return value. The function returns
                        ' after the Using blocks dispose the command and connection.
                        GetWelderName = dtDataTable
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBmWelderName.GetDataTable: Error retrieving data from table ""mWelderName"": " & ex.Message, ex)
        End Try
    End Function

End Class

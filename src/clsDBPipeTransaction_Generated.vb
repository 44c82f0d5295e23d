Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipeTransaction

    '''<summary>
    '''Rejects ORDER BY clauses that could end the statement or add SQL of their own.
    '''</summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' Only these four sequences are refused. Anything else, including Nothing or an empty
        ' string, is returned unchanged; callers append " ORDER BY " only for non-empty text. For
        ' example "[Name] DESC, [LastName]" passes and "[Name]; SELECT 1" throws.
        If strOrderBy IsNot Nothing AndAlso (strOrderBy.Contains(";") OrElse strOrderBy.Contains("'") OrElse strOrderBy.Contains("--") OrElse strOrderBy.Contains("/*")) Then
            ' Every caller invokes this inside its Try block, so callers receive the wrapping
            ' ApplicationException, with this message in InnerException.
            Throw (New ApplicationException("Invalid ORDER BY clause: " & strOrderBy))
        End If
        Return strOrderBy
    End Function

    #Region " GetDataTable"
    '''<summary>
    '''This method uses the parameter name as the column name for a equals condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''RULES: pass something like GetDataTable(c, new SqlParameter("@ID",1)) to return a table
    '''where rows match ID = 1.  Pass as many SqlParameter parameters as you want.
    '''</summary>
    '''<returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeTransaction
        Try
            ' Build the SQL string
            Dim alstrFields As New List(Of String)
            ' Fill matches these columns to the typed table by name. A column renamed here
            ' must also be renamed in the typed table.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                ' The parameter name without its '@' becomes the column name, so "@PipeNumber"
                ' gives "[PipeNumber] = @PipeNumber". The name must match a column of
                ' PipeTransaction or the server rejects the statement.
                alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause and every row of the table is
            ' returned. Conditions are always joined with AND, never OR.
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddRange places the caller's own SqlParameter objects in this command's
                ' collection. A SqlParameter can belong to only one collection at a time, so
                ' pass new instances on each call instead of reusing ones passed before.
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    ' Fill opens the connection if it is closed and closes it again
                    ' afterwards. A connection that is already open is left open. When no row
                    ' matches, an empty table is returned, not Nothing.
                    daSelect.Fill(dtPipeTransaction)
                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            ' Rethrown as is so that a thread abort reaches the caller unchanged instead of
            ' being wrapped by the general handler below.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the original exception as InnerException,
            ' including a missing '@', an unknown column and a rejected ORDER BY.
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>This method uses the parameter name as the column name for a equals condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''The result can be sorted by specifying a Order By clause.
    '''RULES: pass something like GetDataTableSort("[Name] Desc, [LastName]", c, new SqlParameter("@ID",1)) to return a table
    ''' where rows match ID = 1 sorted by Name in descending order and by LastName in ascending order.
    ''' Pass as many SqlParameter parameters as you want.</summary>
    ''' <returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeTransaction
        Try
            ' Build the SQL string
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            ' The ORDER BY text is validated before the command is built, so a rejected clause
            ' fails without any query being sent. Column names and ASC/DESC go to the server
            ' as written.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    daSelect.Fill(dtPipeTransaction)
                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>This method uses the parameter name as the column name for a LIKE condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''RULES: pass something like GetDataTable(c, new SqlParameter("@ID","12%")) to return a table
    '''where rows match columns starting with "12". 
    '''Pass as many SqlParameter parameters as you want.</summary>
    '''<returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeTransaction
        Try
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                ' Only String values are compared with LIKE. "12%" matches "12" and "123". A
                ' string without wildcards acts as an exact match, except that any '%', '_' or
                ' '[' in it is still read as a pattern character. Values of every other type
                ' are compared with equality.
                If TypeOf spParam.Value Is String Then
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    daSelect.Fill(dtPipeTransaction)

                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>This method uses the parameter name as the column name for a LIKE condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''The result can be sorted by specifying a Order By clause.
    '''RULES: pass something like GetDataTableSort("[Name] Desc, [LastName]", c, new SqlParameter("@ID","12%")) to return a table
    '''where rows match columns starting with "12", sorted by Name in descending order and by LastName in ascending order.
    '''Pass as many SqlParameter parameters as you want.</summary>
    ''' <returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDtPipeTransaction
        Try
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                ' Same split as GetDataTableLike: String values use LIKE and all other values
                ' use equality.
                If TypeOf spParam.Value Is String Then
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    daSelect.Fill(dtPipeTransaction)

                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>
    '''Search on every field with PK constraint.
    '''</summary>
    '''<returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As System.Guid) As clsDtPipeTransaction
        Try
            ' If no row has this identifier, an empty table is returned.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddWithValue takes its type from the Guid, so the key is compared as a
                ' uniqueidentifier.
                cmdSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    daSelect.Fill(dtPipeTransaction)

                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>
    '''Search on every field with PK constraint. The result can be sorted by specifying a Order By clause.
    '''</summary>
    '''<returns>clsDtPipeTransaction</returns> 
    Public Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidPipeTransactionID As System.Guid) As clsDtPipeTransaction
        Try
            ' The clause is validated while the SQL string is built, before the command or
            ' connection is used.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)

                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dtPipeTransaction As New clsDtPipeTransaction
                    daSelect.Fill(dtPipeTransaction)

                    Return dtPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    #End Region 'GetDataTable

    #Region " GetDataSet"
    '''<summary>
    '''This method returns all the records from the table [PipeTransaction].
    '''</summary>
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDsPipeTransaction
        Try
            ' There is no filter, so this reads the whole table in one query.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPipeTransaction As New clsDsPipeTransaction
                    ' Rows are loaded into the dataset table named "PipeTransaction". If no
                    ' table of that name exists, Fill creates a new one, so this name must
                    ' match the typed table's name.
                    daSelect.Fill(dsPipeTransaction, "PipeTransaction")

                    Return dsPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>
    '''This method returns all the records from the table [PipeTransaction]. The dataset is sorted according to the order by clause.
    '''</summary>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDsPipeTransaction
        Try
            ' The clause is validated before the command is created, so a rejected clause
            ' never reaches the database.
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPipeTransaction As New clsDsPipeTransaction
                    daSelect.Fill(dsPipeTransaction, "PipeTransaction")

                    Return dsPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    #End Region 'GetDataSet

    #Region " Search "
    '''<summary>
    '''This method uses the parameter name as the column name for a equals condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''RULES: pass something like GetDataSet(c, new SqlParameter("@ID",1)) to return a table
    '''where rows match ID = 1.  Pass as many SqlParameter parameters as you want.
    '''</summary>
    '''<returns>clsDsPipeTransaction</returns> 
    Public Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPipeTransaction
        Try
            ' Build the SQL string
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                ' "@Name" becomes "[Name] = @Name". The name must match a PipeTransaction
                ' column.
                alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPipeTransaction As New clsDsPipeTransaction
                    ' The same table name as GetDataSet is used so that every overload fills
                    ' the same typed table.
                    daSelect.Fill(dsPipeTransaction, "PipeTransaction")

                    Return dsPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>This method uses the parameter name as the column name for a equals condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''The result can be sorted by specifying a Order By clause.
    '''RULES: pass something like GetDataSetSort("[Name] Desc, [LastName]", c, new SqlParameter("@ID",1)) to return a table
    ''' where rows match ID = 1 sorted by Name in descending order and by LastName in ascending order.
    ''' Pass as many SqlParameter parameters as you want.</summary>
    ''' <returns>clsDsPipeTransaction</returns>
    Public Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPipeTransaction
        Try
            ' Build the SQL string
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            ' The clause is validated before any database work starts.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPipeTransaction As New clsDsPipeTransaction
                    daSelect.Fill(dsPipeTransaction, "PipeTransaction")

                    Return dsPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    '''<summary>This method uses the parameter name as the column name for a LIKE condition in a where clause. 
    '''It only supports the AND condition in the WHERE clause.
    '''For OR and other conditions, please write your own SELECT statement instead of using this method.
    '''RULES: pass something like GetDataSet(c, new SqlParameter("@ID","12%")) to return a table
    '''where rows match columns starting with "12". 
    '''Pass as many SqlParameter parameters as you want.</summary>
    '''<returns>clsDsPipeTransaction</returns>
    Public Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDsPipeTransaction
        Try
            Dim alstrFields As New List(Of String)
            Dim strSQL As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw (New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName))
                ' Only String values use LIKE. Other types fall back to equality.
                If TypeOf spParam.Value Is String Then
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstrFields.Count > 0 Then strSQL &= " WHERE " & Join(alstrFields.ToArray, " AND ")
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using daSelect As New SqlDataAdapter(cmdSelect)
                    Dim dsPipeTransaction As New clsDsPipeTransaction
                    daSelect.Fill(dsPipeTransaction, "PipeTransaction")

                    Return dsPipeTransaction
                End Using
            End Using
        Catch exb As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw (New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex))
        End Try
    End Function
    #End Region 'Search

End Class 'clsDBPipeTransaction

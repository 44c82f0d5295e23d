' Runs SELECT queries against the PipeTransaction table and returns the rows either in a typed
' table (clsDtPipeTransaction) or in a typed dataset (clsDsPipeTransaction). Every method uses the
' same fixed column list. Depending on the method, it then adds a WHERE clause built from the
' caller's SqlParameter names and an ORDER BY clause that is first checked against a pattern. Each
' query runs through a SqlDataAdapter on the connection and transaction the caller supplies; the
' methods dispose only the command and the adapter they create. Errors come back as
' ApplicationException with the original as inner exception, except ThreadAbortException, which
' passes through as is.
Imports System.Data.SqlClient
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDBPipeTransaction


#Region "  SELECT Commands  "




#End Region

#Region "  SELECT Stored Procedure Commands  "


#End Region

#Region "  SELECT Stored Procedure Commands (custom)  "


#End Region

#Region "  Get Data Table from Server  "

    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                ' Each parameter name serves both as the column name and as the placeholder, so it
                ' must carry the '@' prefix; a bad name stops the query before any SQL is run.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Trim("@"c) removes '@' from both ends, so "@PipeNumber" becomes "[PipeNumber]".
                ' Only the value travels as a parameter; the name becomes part of the SQL text, so
                ' it must exactly match a PipeTransaction column or the server rejects the query.
                ' A parameter whose value is DBNull.Value yields "= @x", which matches no rows
                ' under SQL Server's default ANSI_NULLS setting.
                strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            ' With zero parameters the list is empty and no WHERE is appended, so every row is
            ' returned.
            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If


            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The caller's own SqlParameter instances are attached to this command; their
                ' values reach the server as typed parameters, not as text.
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    ' Fill maps the result columns onto the typed table by name and adds one row
                    ' per result row; the table is empty, not Nothing, when nothing matches.
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Rethrowing bare keeps a thread abort from being turned into an ordinary
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Wraps any failure, including the validation errors thrown above, with a prefix
            ' naming the class and table; the original exception is kept as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same equality filter as GetDataTable, followed by a validated ORDER BY. Parameter names are
    ''' checked before the sort string, so a bad name is reported first.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If

            ' Accepts one or more comma-separated sort items. Each item is a bracketed name or a
            ' run of word characters, optionally dotted (dbo.[Col]), and may end in ASC or DESC,
            ' matched case-insensitively. "[TransactionDate] DESC, PipeNumber" passes, while
            ' "PipeNumber + 1" fails because '+' fits no part of the pattern. Nothing becomes "",
            ' and "" or whitespace fails because at least one name is required.
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' The ORDER BY is appended after the WHERE clause, which is the order SQL requires.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The operator is chosen from the runtime type of Value, not from SqlDbType, so a
                ' String value aimed at a numeric column still gets LIKE. A Nothing or DBNull
                ' value is not a String and falls to "=".
                If TypeOf sp.Value Is String Then
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If


            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE/equality filter of GetDataTableLike with the validated ORDER BY of
    ''' GetDataTableSort, in that order.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A string without % or _ behaves like an equality test under LIKE.
                If TypeOf sp.Value Is String Then
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If

            ' Same sort pattern as the other Sort methods. The exception it throws is raised
            ' inside the Try, so the caller receives it wrapped a second time by the Catch below.
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Looks up rows by PipeTransactionID alone, using a fixed WHERE clause; the result is an empty
    ''' table when no row has that ID.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeTransactionID As System.Guid) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers the parameter's SQL type from the Guid argument, so the
                ' comparison is on uniqueidentifier values.
                scSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup as in the Guid overload of GetDataTable, plus ORDER BY. Here the sort string is
    ''' validated before the query text is built, because there is no parameter loop to run first.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPipeTransactionID As System.Guid) As clsDBPipeTransaction.clsDtPipeTransaction
        Try
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            ' When the pattern has passed, the clause is appended after the fixed WHERE, so the
            ' sort applies only to the rows with the given ID.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy
            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim tblData As New clsDtPipeTransaction
                    daAdapter.Fill(tblData)
                    Return tblData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function


#End Region


#Region "  Get Data Set from Server  "

    ''' <summary>
    ''' Loads the entire table, with no filter and no sort, into a new typed dataset.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPipeTransaction
        Try
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim dsData As New clsDsPipeTransaction
                    ' The source table name "PipeTransaction" makes Fill place the rows in the
                    ' dataset table of that name, creating it if the dataset has none.
                    daAdapter.Fill(dsData, "PipeTransaction")
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The prefix names GetDataSet and the table, and the original failure stays available
            ' as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unfiltered load into the dataset, ordered by a sort string that must pass the same pattern
    ''' as the table variants; Nothing or blank is rejected.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsPipeTransaction
        Try
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' The sort string is concatenated as text, so only strings that passed the pattern
            ' above reach this line.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy
            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim dsData As New clsDsPipeTransaction
                    daAdapter.Fill(dsData, "PipeTransaction")
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                ' The same '@' prefix rule as the table variants, checked for each parameter
                ' before the query is built.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If


            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The parameters attached here must match the placeholders named in the WHERE text
                ' one to one, which holds because both come from the same array.
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim dsData As New clsDsPipeTransaction
                    ' Rows land in the dataset table named PipeTransaction, matching the
                    ' unfiltered GetDataSet overload.
                    daAdapter.Fill(dsData, "PipeTransaction")
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter built from the parameters, then the validated ORDER BY, with the result
    ''' returned in a typed dataset.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If

            ' The sort string is checked only after the WHERE text is built, so a parameter
            ' without '@' is reported before a bad sort string.
            If Not Regex.IsMatch(If(strOrderBy, ""), "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
            ' ORDER BY follows the optional WHERE; with no parameters the whole table comes back
            ' sorted.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSelect &= " ORDER BY " & strOrderBy

            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim dsData As New clsDsPipeTransaction
                    daAdapter.Fill(dsData, "PipeTransaction")
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Dataset counterpart of GetDataTableLike. String-valued parameters use LIKE with % and _
    ''' wildcards, other values use "=", and the conditions are joined with AND.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsPipeTransaction
        Try
            Dim strCmdText As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' As in the table variant, the runtime type of Value decides the operator, so a
                ' numeric value passed as a String is matched with LIKE.
                If TypeOf sp.Value Is String Then
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    strCmdText.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If strCmdText.Count > 0 Then
                strSelect &= " WHERE " & Join(strCmdText.ToArray, " AND ")
            End If


            Using scSelect As New SqlCommand(strSelect, scConnection, stTransaction)
                scSelect.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scSelect)
                    Dim dsData As New clsDsPipeTransaction
                    ' The source table name is the same as in the other GetDataSet methods, so
                    ' callers can read the rows from the same dataset table whichever overload
                    ' filled it.
                    daAdapter.Fill(dsData, "PipeTransaction")
                    Return dsData
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any SQL error, such as a LIKE on a column that does not exist, is reported under the
            ' GetDataSet prefix, with the server's message appended.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataSet: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function


#End Region


End Class

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
Imports DigitalPilingSystem.mdlDeclaration

Partial Friend NotInheritable Class clsDBPipeTransaction

#Region "Public Methods"
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, _
                ByVal ParamArray aspParams() As SqlParameter) _
                As clsDtPipeTransaction

        ' The validation throws below run inside this Try. A bad parameter name or sort text
        ' therefore reaches the caller as the wrapped ApplicationException from the general Catch,
        ' with the validation exception as its inner exception.
        Try
            ' Holds one condition per parameter, in the order the caller passed them. They are
            ' joined with AND further down.
            Dim lstrParams As New List(Of String)

            ' Conditions and ORDER BY text are appended to this base string. Parameter values
            ' never enter the SQL text; only parameter names do.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            ' Every name is checked before any connection is opened, so a bad name throws without
            ' touching the database.
            For Each sp As SqlParameter In aspParams
                ' Only the first character is tested. A name such as "@@X" passes, and Trim strips
                ' both '@' signs, giving "[X] = @@X". If Nothing is passed instead of an array,
                ' the For Each throws before this check, and that error is wrapped like any other.
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' Trim removes '@' from both ends of the name. For example, "@ConnoteNo" becomes
                ' "[ConnoteNo] = @ConnoteNo".
                lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                    & sp.ParameterName)
            Next

            ' With no parameters there is no WHERE clause, and the whole table is returned.
            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            ' The sort text is joined straight into the SQL, so only column names with an
            ' optional ASC or DESC, separated by commas, are allowed. "[TransactionDate] DESC, PipeNumber"
            ' passes; anything with a semicolon, quote or parenthesis throws.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' Nothing, an empty string or whitespace-only text passes the regex, because its whole
            ' body is optional. Such text is skipped here, so no ORDER BY is added.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then _
                strSql &= " ORDER BY " & strOrderBy

            ' Each call creates and disposes its own connection, so no connection or command is
            ' shared between calls.
            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                ' The connection is opened before Fill, so the adapter finds it open and leaves it
                ' open. The Close and the end of the Using release it.
                cnTemp.Open()
                ' The command text already holds every '@' name that AddRange supplies, because
                ' both come from the same parameter objects.
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' A SqlParameter can belong to only one parameter collection at a time, so
                    ' callers pass new parameter objects on each call.
                    cmdTemp.Parameters.AddRange(aspParams)
                    ' The adapter uses cmdTemp as its SelectCommand when Fill runs.
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        ' A new typed table is created on each call, and the caller owns the
                        ' returned instance.
                        Dim dtTemp As New clsDtPipeTransaction
                        ' The column list is fixed so the filled columns line up with the typed
                        ' table's columns.
                        adpTemp.Fill(dtTemp)
                        ' Assigning to the function name sets the return value. Execution still
                        ' passes through Close and the Using disposals before the method returns.
                        GetDataTableSort = dtTemp
                    End Using
                End Using
                ' If Fill throws, this Close is skipped, but the enclosing Using still disposes
                ' the connection.
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The thread abort is rethrown unchanged so it keeps its type instead of being wrapped
            ' below.
            Throw
        Catch ex As Exception
            ' Any other failure is wrapped with the table name. The original exception is kept as
            ' the inner exception.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataTable: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataTable with parameters, but string values are matched with LIKE. The caller puts
    ''' any '%' or '_' wildcards in the value itself. Non-string values are still matched with '='.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) _
                As clsDtPipeTransaction

        ' Steps match GetDataTableSort except that there is no sort and each condition chooses
        ' LIKE or '='.
        Try
            Dim lstrParams As New List(Of String)

            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            ' Called with no arguments, aspParams is an empty array. No condition is built and
            ' every row comes back.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' The choice between LIKE and '=' depends only on the value's runtime type, not on
                ' the parameter's SqlDbType.
                If TypeOf sp.Value Is String Then
                    ' With @ConnoteNo holding "AB%", this adds "[ConnoteNo] LIKE @ConnoteNo",
                    ' which matches values starting with AB.
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " _
                        & sp.ParameterName)
                Else
                    ' Numbers, dates, Guids and DBNull.Value all take this branch. A parameter
                    ' declared with a string SqlDbType but given a non-string Value also gets '='.
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                        & sp.ParameterName)
                End If
            Next

            ' The conditions are ANDed, so a row must satisfy every parameter. ConnoteNo "AB%"
            ' with PipeNumber 5 gives "WHERE [ConnoteNo] LIKE @ConnoteNo AND [PipeNumber] =
            ' @PipeNumber".
            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            ' Connection, command and fill steps are the same as in GetDataTableSort; only the
            ' WHERE text differs.
            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dtTemp As New clsDtPipeTransaction
                        ' Fill loads every row the built query returns into the typed table.
                        adpTemp.Fill(dtTemp)
                        GetDataTableLike = dtTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This Catch comes before the general one because VB tries Catch clauses in order.
            ' Otherwise the general clause would wrap the abort.
            Throw
        Catch ex As Exception
            ' The message repeats ex.Message, so the cause is readable without opening the inner
            ' exception.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataTable: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern match as in GetDataTableLike, followed by ordering as in GetDataTableSort.
    ''' </summary>
    Public Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtPipeTransaction

        ' Combines the per-value LIKE or '=' choice of GetDataTableLike with the sort handling of
        ' GetDataTableSort. Every check still finishes before a connection opens.
        Try
            Dim lstrParams As New List(Of String)

            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            ' With ModeOfFailure "%crack%", LocationID holding a Guid and sort "PipeNumber", the
            ' final text is "... WHERE [ModeOfFailure] LIKE @ModeOfFailure AND [LocationID] =
            ' @LocationID ORDER BY PipeNumber".
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' Nothing as a value is not a String, so it falls to the '=' branch as well.
                If TypeOf sp.Value Is String Then
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " _
                        & sp.ParameterName)
                Else
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                        & sp.ParameterName)
                End If
            Next


            ' WHERE is appended before ORDER BY, which is the clause order SQL requires.
            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            ' The sort check comes after the WHERE clause is built. It still runs before any
            ' connection is opened.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' Dotted names such as "t.PipeNumber" and bracketed names with spaces pass the check.
            ' A bare number such as "2 DESC" also passes, because \w includes digits.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then _
                strSql &= " ORDER BY " & strOrderBy

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' Parameters are attached only after all text checks have passed, so a
                    ' rejected call never touches the command.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dtTemp As New clsDtPipeTransaction
                        ' Rows arrive in the ORDER BY sequence when a sort was given.
                        adpTemp.Fill(dtTemp)
                        GetDataTableLikeSort = dtTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort keeps its own type, as in the other methods here.
            Throw
        Catch ex As Exception
            ' Validation errors from this method's checks also arrive wrapped in this exception.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataTable: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the row with this PipeTransactionID. The table is empty when no row matches.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal guidPipeTransactionID As Guid) As clsDtPipeTransaction

        ' This is a fixed query with one typed parameter. No caller text reaches the SQL, so
        ' nothing needs validating.
        Try
            ' The ID is the only filter, so every row with this PipeTransactionID is loaded.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' AddWithValue infers uniqueidentifier from the Guid, so the comparison is
                    ' made without text conversion.
                    cmdTemp.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dtTemp As New clsDtPipeTransaction
                        ' Fill maps the fourteen selected columns onto the typed table's columns
                        ' by name.
                        adpTemp.Fill(dtTemp)
                        GetDataTable = dtTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unchanged.
            Throw
        Catch ex As Exception
            ' Database errors, such as a failed Open, come back wrapped with the table name.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataTable: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Single-ID lookup with a caller-supplied ORDER BY. The same sort-text rule applies as in the
    ''' parameter overloads.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidPipeTransactionID As Guid) As clsDtPipeTransaction

        ' Passing a Guid as the second argument selects this overload rather than the ParamArray
        ' one, which takes SqlParameter objects.
        Try
            ' The sort text is validated before the SQL string is built, because it is
            ' concatenated into that string.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' The base text already ends with the ID filter, so ORDER BY is appended directly
            ' after it.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            ' Here the sort only reorders rows that share this one PipeTransactionID.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then _
                strSql &= " ORDER BY " & strOrderBy

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' The parameter is added after the text is final, which is the order
                    ' SqlCommand needs before Fill runs.
                    cmdTemp.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dtTemp As New clsDtPipeTransaction
                        adpTemp.Fill(dtTemp)
                        ' The return value is set before the connection is closed and disposed.
                        GetDataTableSort = dtTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrows the abort before the general wrapper can catch it.
            Throw
        Catch ex As Exception
            ' The message names GetDataTable for this overload too.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataTable: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of PipeTransaction in a typed dataset, with no filter and no ordering.
    ''' </summary>
    Public Shared Overloads Function GetDataSet() _
                As clsDsPipeTransaction

        ' No filter is applied, so the result size equals the table size.
        Try
            ' The base column list is the same one used by the table-returning methods.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        ' A new typed dataset is created on each call, and the caller owns it.
                        Dim dsTemp As New clsDsPipeTransaction
                        ' Naming the source table "PipeTransaction" fills the typed dataset's
                        ' table of that name. Without it, Fill would add a new table called
                        ' "Table".
                        adpTemp.Fill(dsTemp, "PipeTransaction")
                        ' The filled dataset is returned, including its other tables, which this
                        ' call leaves empty.
                        GetDataSet = dsTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' Every dataset-returning method here uses this "GetDataSet" prefix in its wrapped
            ' message.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataSet: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole-table dataset ordered by strOrderBy. The sort text must pass the same character check
    ''' before it is joined into the SQL.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As clsDsPipeTransaction

        ' Validation runs first, since there are no parameters to check.
        Try
            ' "LEN(PipeNumber)" or "PipeNumber ASC DESC" fails here and is wrapped by the general
            ' Catch.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' This base text has no WHERE, so ORDER BY attaches to the whole table.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' Nothing or blank sort text returns the same result as GetDataSet().
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then _
                strSql &= " ORDER BY " & strOrderBy

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                ' The connection opens only after the sort text has passed.
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dsTemp As New clsDsPipeTransaction
                        ' Filling into "PipeTransaction" keeps the server's order in the typed
                        ' table's rows.
                        adpTemp.Fill(dsTemp, "PipeTransaction")
                        GetDataSetSort = dsTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' Wraps both a rejected sort text and database errors.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataSet: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Dataset form of the exact-match filter. Each parameter name minus '@' is the column compared
    ''' with '='. An empty list returns the whole table.
    ''' </summary>
    Public Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) _
                As clsDsPipeTransaction

        ' Same parameter rules as GetDataTableSort, without sorting, returning the dataset form.
        Try
            Dim lstrParams As New List(Of String)

            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            ' Each name is validated before the connection opens.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' "@UserID" becomes "[UserID] = @UserID"; the column name comes from the parameter
                ' name alone.
                lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                    & sp.ParameterName)
            Next

            ' Multiple parameters are ANDed, and with none the WHERE is omitted.
            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' The caller's parameter objects join this command's collection.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dsTemp As New clsDsPipeTransaction
                        ' This uses the same named-table fill as GetDataSet(), so rows land in the
                        ' typed PipeTransaction table.
                        adpTemp.Fill(dsTemp, "PipeTransaction")
                        GetDataSet = dsTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' Errors from any step above are wrapped with the "GetDataSet" prefix.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataSet: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Dataset form of exact-match filtering plus ordering. Parameter names are checked first, then
    ''' the sort text.
    ''' </summary>
    Public Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, _
                ByVal ParamArray aspParams() As SqlParameter) _
                As clsDsPipeTransaction

        ' Combines the dataset exact-match filter with the sort check.
        Try
            Dim lstrParams As New List(Of String)

            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' Values never affect the operator here; every condition uses '='.
                lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                    & sp.ParameterName)
            Next

            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            ' If both a parameter name and the sort text are wrong, the '@' error is the one
            ' reported, because the names are checked first.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then _
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            ' ORDER BY follows the optional WHERE clause.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then _
                strSql &= " ORDER BY " & strOrderBy

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' Parameters are attached after both text checks pass.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dsTemp As New clsDsPipeTransaction
                        ' Rows are filled into the typed table, following the ORDER BY when one is
                        ' given.
                        adpTemp.Fill(dsTemp, "PipeTransaction")
                        GetDataSetSort = dsTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' Validation and database errors are both wrapped here.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataSet: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Dataset form of GetDataTableLike. String values use LIKE and all others use '='.
    ''' </summary>
    Public Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) _
                As clsDsPipeTransaction

        ' Dataset form of the per-value LIKE or '=' filter, with no sort argument.
        Try
            Dim lstrParams As New List(Of String)

            ' The base SELECT is the same as in the other whole-table dataset methods.
            Dim strSql As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " _
                    & sp.ParameterName)
                ' DBNull.Value is not a String, so it always takes the '=' branch.
                If TypeOf sp.Value Is String Then
                    ' A string value with no '%' or '_' still uses LIKE, so it matches only values
                    ' that fit it as a pattern.
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " _
                        & sp.ParameterName)
                Else
                    ' Guid, numeric and date values are compared with '='.
                    lstrParams.Add("[" & sp.ParameterName.Trim("@"c) & "] = " _
                        & sp.ParameterName)
                End If
            Next

            ' With no parameters the whole table is returned, as in GetDataSet().
            If lstrParams.Count > 0 Then _
                strSql &= " WHERE " & Join(lstrParams.ToArray, " AND ")

            Dim cnTemp As New SqlConnection(g_strConnectionString)
            Using cnTemp
                cnTemp.Open()
                Using cmdTemp As New SqlCommand(strSql, cnTemp)
                    ' Parameter names in the collection match those written into the WHERE text.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using adpTemp As New SqlDataAdapter(cmdTemp)
                        Dim dsTemp As New clsDsPipeTransaction
                        ' Fill targets the typed dataset's PipeTransaction table by name.
                        adpTemp.Fill(dsTemp, "PipeTransaction")
                        GetDataSetLike = dsTemp
                    End Using
                End Using
                cnTemp.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' The abort is rethrown unchanged.
            Throw
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is repeated
            ' here.
            Throw New ApplicationException( _
                "clsDBPipeTransaction.GetDataSet: Error retrieving " _
                & "data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Function
#End Region

End Class

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPipeTransaction


#Region "Public Methods"

    ''' <summary>
    ''' Builds a partial UPDATE from the given parameters on a connection the caller has opened and
    ''' still owns. This method neither opens nor closes it.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
        ByVal guidPipeTransactionID As System.Guid, _
        ByVal ParamArray aspParams() As SqlParameter)

        ' Collects one "[Column] = @Column" fragment per caller parameter. They are later joined
        ' into the SET list in the same order the parameters were passed.
        Dim aList As New List(Of String)
        Try
            ' Every name is checked before any command is built. A bad name therefore throws
            ' before the database is touched, and nothing is partly applied.
            For Each param As SqlParameter In aspParams
                ' Each parameter name, minus its '@', becomes the column name, so every name must
                ' match a PipeTransaction column exactly.
                If Not param.ParameterName.StartsWith("@") Then
                    ' This throw is inside the Try, so the outer Catch wraps it. The caller sees
                    ' "clsDBPipeTransaction.Update: Error updating record in table
                    ' "PipeTransaction": Parameter name missing leading '@'. ..." with this
                    ' exception as InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' TrimStart strips only leading '@' characters, while the right-hand side keeps
                ' the full name. For "@PipeNumber" this adds "[PipeNumber] = @PipeNumber", so the
                ' placeholder always matches the SqlParameter added below.
                aList.Add("[" + param.ParameterName.TrimStart("@"c) + "] = " + param.ParameterName)
            Next
            ' Passing @ConnoteNo and @PipeCondition yields "UPDATE [PipeTransaction] SET
            ' [ConnoteNo] = @ConnoteNo, [PipeCondition] = @PipeCondition WHERE [PipeTransactionID]
            ' = @PipeTransactionID". At least one parameter is required, because an empty SET list
            ' is not valid SQL.
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + String.Join(", ", aList.ToArray()) + " WHERE [PipeTransactionID] = @PipeTransactionID"
            Using cmUpdate As New SqlCommand(strStatement, scConnection)
                ' The key parameter is added before the caller's parameters and is typed
                ' UniqueIdentifier explicitly. The WHERE clause therefore compares GUID to GUID
                ' rather than relying on type inference.
                cmUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID
                ' A SqlParameter can belong to only one SqlParameterCollection at a time, so
                ' callers should build fresh parameter instances for each call.
                cmUpdate.Parameters.AddRange(aspParams)
                ' If no row has this ID, zero rows are affected and no error is raised.
                cmUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is so that an aborting thread is not reported as an ordinary update
            ' failure by the wrapper below.
            Throw
        Catch ex As Exception
            ' Adds the method and table name to the message and keeps the original error as
            ' InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row. Fields the caller is not changing must be passed with
    ''' their current values, and Nothing clears the column.
    ''' </summary>
    Public Shared Sub Update( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
        ByVal guidPipeTransactionID As System.Guid, _
    ByVal strConnoteNo As String, _
    ByVal strPipeNumber As String, _
    ByVal strTransactionType As String, _
    ByVal guidSourceLocationID As System.Nullable(Of System.Guid), _
    ByVal guidDestinationLocationID As System.Nullable(Of System.Guid), _
    ByVal strPipeCondition As String, _
    ByVal strTransactionDescription As String, _
    ByVal strModeOfFailure As String, _
    ByVal guidUserID As System.Nullable(Of System.Guid), _
    ByVal dtTransactionDate As System.Nullable(Of System.DateTime), _
    ByVal dtTransactionUTCDate As System.Nullable(Of System.DateTime), _
    ByVal dtSyncedUTCDate As System.Nullable(Of System.DateTime), _
    ByVal guidLocationID As System.Nullable(Of System.Guid))

        ' Everything that can fail, including building the command and executing it, is inside
        ' this Try. Callers therefore receive either success or an ApplicationException from this
        ' method, apart from a thread abort.
        Try
            ' The statement names all 13 data columns, but not PipeTransactionID, which only
            ' selects the row. The key cannot be changed through this overload.
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + _
            "[ConnoteNo] = @ConnoteNo, " + _
            "[PipeNumber] = @PipeNumber, " + _
            "[TransactionType] = @TransactionType, " + _
            "[SourceLocationID] = @SourceLocationID, " + _
            "[DestinationLocationID] = @DestinationLocationID, " + _
            "[PipeCondition] = @PipeCondition, " + _
            "[TransactionDescription] = @TransactionDescription, " + _
            "[ModeOfFailure] = @ModeOfFailure, " + _
            "[UserID] = @UserID, " + _
            "[TransactionDate] = @TransactionDate, " + _
            "[TransactionUTCDate] = @TransactionUTCDate, " + _
            "[SyncedUTCDate] = @SyncedUTCDate, " + _
            "[LocationID] = @LocationID " + _
            "WHERE [PipeTransactionID] = @PipeTransactionID"

            ' The command must carry stTransaction when the connection has a pending transaction,
            ' otherwise SqlClient refuses to execute it.
            Using cmdUpdate As New SqlCommand(strStatement, scConnection, stTransaction)
                ' The key is the only parameter set without a Nothing check, because a Guid value
                ' type can never be Nothing.
                cmdUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID

                ' A parameter whose Value is Nothing is not sent, and SQL Server reports it as
                ' missing. Each absent argument is therefore sent as DBNull.Value.
                If strConnoteNo Is Nothing Then
                    ' No Size is given for NVarChar parameters, so SqlClient sizes each one from
                    ' the value it carries. A value longer than the column is rejected by SQL
                    ' Server, and the wrapper below reports it.
                    cmdUpdate.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' An empty string is not Nothing, so it is stored as an empty value rather
                    ' than NULL. Only a Nothing reference takes the DBNull branch above.
                    cmdUpdate.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

                ' The same Nothing-to-DBNull choice is repeated for each string column. A string
                ' column added to the table needs its own branch and its own placeholder in the
                ' statement text.
                If strPipeNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If

                If strTransactionType Is Nothing Then
                    cmdUpdate.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = strTransactionType
                End If

                ' For Nullable arguments the test is HasValue rather than Is Nothing. An empty
                ' Nullable is the case that must become DBNull.Value.
                If guidSourceLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Assigning a Nullable(Of Guid) that has a value to the Object-typed Value
                    ' property boxes the underlying Guid itself. SqlClient therefore receives a
                    ' plain Guid.
                    cmdUpdate.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If guidDestinationLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Only the location IDs themselves are written here. Whether they refer to
                    ' existing locations is left to the database.
                    cmdUpdate.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidDestinationLocationID
                End If

                If strPipeCondition Is Nothing Then
                    cmdUpdate.Parameters.Add("@PipeCondition", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@PipeCondition", SqlDbType.NVarChar).Value = strPipeCondition
                End If

                If strTransactionDescription Is Nothing Then
                    cmdUpdate.Parameters.Add("@TransactionDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionDescription", SqlDbType.NVarChar).Value = strTransactionDescription
                End If

                If strModeOfFailure Is Nothing Then
                    cmdUpdate.Parameters.Add("@ModeOfFailure", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@ModeOfFailure", SqlDbType.NVarChar).Value = strModeOfFailure
                End If

                ' UserID follows the same rule: an empty Nullable stores NULL rather than keeping
                ' the old user.
                If guidUserID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If

                ' SqlDbType.DateTime is SQL Server's datetime type. It accepts only years 1753
                ' through 9999, so a DateTime outside that range fails when the command executes,
                ' not here.
                If dtTransactionDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' The local date is sent exactly as given. SqlClient does not convert between
                    ' local time and UTC.
                    cmdUpdate.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                End If

                If dtTransactionUTCDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' The UTC column takes the value as passed too. The caller must already have
                    ' converted it, because DateTimeKind is not consulted.
                    cmdUpdate.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = dtTransactionUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' An empty Nullable clears SyncedUTCDate to NULL. Any previously recorded sync
                    ' time is lost unless the caller passes it back in.
                    cmdUpdate.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                If guidLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' This is the last of the 13 branches. The parameter count now equals the
                    ' placeholder count in the statement, which SQL Server requires.
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                ' The affected-row count returned here is discarded. A call for an ID with no row
                ' completes as silently as a successful update.
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' The bare Throw keeps the original stack trace of the abort.
            Throw
        Catch ex As Exception
            ' Every other failure, such as a closed connection, a type mismatch or a constraint
            ' error, is wrapped with the method and table name. The SqlException stays available
            ' as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same as the first partial Update but runs inside the caller's transaction, so the
    ''' change commits or rolls back with it.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal guidPipeTransactionID As System.Guid, _
        ByVal ParamArray aspParams() As SqlParameter)

        ' Builds its SET list exactly as the connection-only partial Update does. The two
        ' overloads differ only in the transaction passed to the command.
        Dim aList As New List(Of String)
        Try
            ' With an empty aspParams the loop adds nothing and the statement becomes "UPDATE
            ' [PipeTransaction] SET  WHERE ...". SQL Server rejects that, and it surfaces as the
            ' wrapped ApplicationException.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' A parameter named "@PipeTransactionID" here would also appear in the SET list
                ' beside the key parameter added below. Callers pass only the columns they are
                ' changing.
                aList.Add("[" + param.ParameterName.TrimStart("@"c) + "] = " + param.ParameterName)
            Next
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + String.Join(", ", aList.ToArray()) + " WHERE [PipeTransactionID] = @PipeTransactionID"
            ' Passing stTransaction makes this UPDATE part of the caller's unit of work. Nothing
            ' is committed here, and a later Rollback by the caller undoes it.
            Using cmUpdate As New SqlCommand(strStatement, scConnection, stTransaction)
                ' The key parameter goes in first, and the caller's parameters follow in their
                ' original order.
                cmUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID
                ' The caller's SqlParameter objects are attached as they are, with whatever
                ' SqlDbType, Size and Value they already carry. No DBNull substitution is made for
                ' them.
                cmUpdate.Parameters.AddRange(aspParams)
                ' If the statement fails inside the transaction, the wrapper below throws, and the
                ' caller decides whether to roll back.
                cmUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message is identical to the other Update overloads, so a log entry does not show
            ' which overload failed.
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

#Region "Get Methods"
    ''' <summary>
    ''' With no WHERE or ORDER BY, which row comes back first is not defined. Returns Nothing when
    ''' the table is empty.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrPipeTransaction
        ' Stays Nothing unless the query returns at least one row. That null result is the "empty
        ' table" signal for callers.
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            ' The same 14-column list is repeated in every typed Get method. Its columns are
            ' expected to match the schema of clsDtPipeTransaction, which Fill loads into.
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' The Get methods open their own connection from g_strConnectionString, so they run
            ' outside any transaction passed to Update.
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly before Fill. SqlDataAdapter then leaves it
                ' open, and the Using block below closes it.
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' The typed table is filled with every row of PipeTransaction, even though
                        ' only the first is kept.
                        Using dtData As New clsDtPipeTransaction
                            ' Fill copies all returned rows into dtData, and its return value, the
                            ' row count, is not used here.
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' The cast works because the typed table creates its rows as
                                ' clsDrPipeTransaction. The returned row still belongs to dtData
                                ' after the Using block ends.
                                drData = CType(dtData.Rows(0), clsDrPipeTransaction)
                            End If
                        End Using
                    End Using
                End Using
                ' Explicit Close before the Using block disposes the connection. Dispose would
                ' close it as well, so both paths leave the connection closed.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any failure, including a failed Open because g_strConnectionString cannot reach the
            ' server, becomes an ApplicationException naming GetDataRow.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' All conditions are joined with AND. With no parameters this returns the first row of the
    ''' whole table, in no defined order.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction
        ' Nothing is returned when no row matches all the conditions.
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            ' Holds one equality condition per parameter, joined later with AND.
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' Each parameter adds one condition, and parameter order sets condition order. Order
            ' does not affect which rows match.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so the caller receives it wrapped in the GetDataRow
                    ' error message.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' A DBNull value here gives "[col] = NULL", which matches no row under SQL
                ' Server's default ANSI_NULLS setting.
                aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, and the query reads the whole table.
            If aList.Count > 0 Then
                ' For @PipeNumber and @LocationID this appends " WHERE [PipeNumber] = @PipeNumber
                ' AND [LocationID] = @LocationID".
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            ' Opens a new connection from the shared connection string for every call. No
            ' connection is reused between lookups.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    ' The caller's parameters are attached after the WHERE text is built. Each
                    ' placeholder in that text is one of these parameter names, so every
                    ' placeholder is bound.
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            ' All matching rows are loaded even though only the first one is
                            ' returned. A broad filter still transfers every match.
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' When several rows match, which one comes first is not defined,
                                ' because the query has no ORDER BY.
                                drData = CType(dtData.Rows(0), clsDrPipeTransaction)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both GetDataRow overloads share this message text, so the log does not show which
            ' overload failed.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' String values are matched with LIKE, so callers put % or _ wildcards in the value itself.
    ''' For example, "P12%" finds pipe numbers starting with P12. Every other value type is compared
    ''' with equality.
    ''' </summary>
    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction
        ' Nothing is returned when no row satisfies the combined LIKE and equality conditions.
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            ' Collects one condition per parameter, either LIKE or equals depending on the value's
            ' runtime type.
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' Parameters are validated and classified in order, and each produces exactly one
            ' condition.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller wrapped.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' The test is on the parameter's Value, not its SqlDbType, so a string-valued
                ' parameter gets LIKE whatever type it declares.
                If TypeOf (param.Value) Is String Then
                    ' A value without wildcards, such as "P12", behaves like equality under LIKE.
                    ' "P12%" matches every pipe number that begins with P12.
                    aList.Add("[" + param.ParameterName.Trim("@"c) + "] LIKE " + param.ParameterName)
                Else
                    ' Guid, date and DBNull values fall here. A DBNull value yields "= NULL",
                    ' which matches no row.
                    aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
                End If
            Next
            ' No parameters means no WHERE clause, so the first row of the whole table is
            ' returned.
            If aList.Count > 0 Then
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    ' The same parameter objects serve both as LIKE patterns and as equality
                    ' values. Their Value is sent unchanged.
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' With several matches the chosen row is the first returned. No
                                ' ORDER BY fixes which one that is.
                                drData = CType(dtData.Rows(0), clsDrPipeTransaction)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are reported under the GetDataRow name, the same text the equality lookups
            ' use.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function


    ''' <summary>
    ''' Returns Nothing when no row has this ID.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidPipeTransactionID As System.Guid) As clsDrPipeTransaction
        ' Stays Nothing when the ID has no row.
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            ' The key is the only condition. At most the one row for that PipeTransactionID is
            ' expected, and the first returned is kept.
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid argument. This gives the
                    ' same parameter type the other overloads set explicitly.
                    cmSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' The row is taken from a table that the Using block then
                                ' disposes. The caller reads its columns through the typed row
                                ' afterwards.
                                drData = CType(dtData.Rows(0), clsDrPipeTransaction)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wraps any database failure with the GetDataRow name.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' Returns an empty table, not Nothing, when there are no rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtPipeTransaction
        ' Assigned only inside the Try. If anything fails, the Catch throws, so Return is never
        ' reached with an unassigned table.
        Dim dtData As clsDtPipeTransaction
        Try
            ' There is no WHERE or ORDER BY, so every row comes back in whatever order SQL Server
            ' chooses.
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' The table is created before Fill, so a query that returns nothing still
                        ' yields an empty typed table rather than Nothing.
                        dtData = New clsDtPipeTransaction
                        ' The whole table is loaded into memory in one Fill.
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetDataTable.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row of PipeTransaction sorted by strOrderBy. Nothing, empty or whitespace
    ''' means no ORDER BY. The caller gets a new typed table, empty if the table has no rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPipeTransaction
        ' Assigned only after the sort text has passed the check and the query has been built.
        Dim dtData As clsDtPipeTransaction
        Try
            ' Allows only column names with an optional ASC or DESC, separated by commas, as in
            ' "[TransactionDate] DESC, [PipeNumber]". Quotes, semicolons, dashes and parentheses
            ' are rejected.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(?:(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?(?:\s*,\s*(?:\[[\w\s]+\]|\w+)(?:\.(?:\[[\w\s]+\]|\w+))*(?:\s+(?:ASC|DESC))?)*)?\s*$") Then
                ' This check runs before any connection opens, so an unacceptable sort string
                ' costs no round trip. Because it is inside the Try, the caller sees
                ' "GetDataTable: Error retrieving data ... Invalid sort expression.". A name that
                ' passes but is not a column, such as "Foo", is rejected by SQL Server instead.
                Throw New ApplicationException("Invalid sort expression.")
            End If
            ' When given, strOrderBy is inserted verbatim after ORDER BY, so it must be the complete
            ' sort list.
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]" + If(strOrderBy Is Nothing OrElse strOrderBy.Trim() = "", "", " ORDER BY " + strOrderBy)
            ' The sort text has been appended by this point. A column unknown to the table fails
            ' at execution and is wrapped below.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDtPipeTransaction
                        ' Fill keeps the server's row order, so the typed table's rows follow the
                        ' ORDER BY given.
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names GetDataTable, not GetDataTableSort.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row that equals all the given parameters, or an empty table when none match.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtPipeTransaction
        ' Assigned only on success, because failures throw from the Catch.
        Dim dtData As clsDtPipeTransaction
        Try
            ' Collects equality conditions, one per parameter, joined with AND.
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' Parameter order only decides the order of the conditions in the WHERE text.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so the caller receives it wrapped in the GetDataTable
                    ' message.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@PipeNumber" yields
                ' "[PipeNumber] = @PipeNumber".
                aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
            Next
            ' Without parameters this returns the whole table, the same as the parameterless
            ' GetDataTable.
            If aList.Count > 0 Then
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    ' Each placeholder written above matches one of these attached parameters by
                    ' name.
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        ' Created before Fill, so no matches still produces an empty table rather
                        ' than Nothing.
                        dtData = New clsDtPipeTransaction
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetDataTable.
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function
#End Region

#End Region

#Region "Missing Methods"

    ''' <summary>
    ''' Inserts a movement under a newly generated PipeTransactionID and returns it. A Nothing or
    ''' empty Nullable argument stores NULL.
    ''' </summary>
    Public Shared Function Insert( _
    ByVal strConnoteNo As String, _
    ByVal strPipeNumber As String, _
    ByVal strTransactionType As String, _
    ByVal guidSourceLocationID As System.Nullable(Of System.Guid), _
    ByVal guidDestinationLocationID As System.Nullable(Of System.Guid), _
    ByVal strPipeCondition As String, _
    ByVal strTransactionDescription As String, _
    ByVal strModeOfFailure As String, _
    ByVal guidUserID As System.Nullable(Of System.Guid), _
    ByVal dtTransactionDate As System.Nullable(Of System.DateTime), _
    ByVal dtTransactionUTCDate As System.Nullable(Of System.DateTime), _
    ByVal dtSyncedUTCDate As System.Nullable(Of System.DateTime), _
    ByVal guidLocationID As System.Nullable(Of System.Guid)) As System.Guid

        ' Guid.NewGuid gives a random key. The caller gets it back and can read the new row with
        ' GetDataRow(Guid).
        Dim guidPipeTransactionID As System.Guid = System.Guid.NewGuid()
        ' All the work, including the Nothing-to-NULL handling and error wrapping, happens in the
        ' keyed Insert overload. Any failure there propagates before the key is returned.
        Insert(guidPipeTransactionID, strConnoteNo, strPipeNumber, strTransactionType, guidSourceLocationID, guidDestinationLocationID, _
            strPipeCondition, strTransactionDescription, strModeOfFailure, guidUserID, dtTransactionDate, dtTransactionUTCDate, dtSyncedUTCDate, guidLocationID)
        ' Reached only when the insert succeeded, so the returned key always refers to a stored
        ' row.
        Return guidPipeTransactionID
    End Function

    ''' <summary>
    ''' Inserts a movement under the PipeTransactionID chosen by the caller (a tablet or a mobile
    ''' device makes the key), on a connection opened and closed here.
    ''' </summary>
    Public Shared Sub Insert( _
    ByVal guidPipeTransactionID As System.Guid, _
    ByVal strConnoteNo As String, _
    ByVal strPipeNumber As String, _
    ByVal strTransactionType As String, _
    ByVal guidSourceLocationID As System.Nullable(Of System.Guid), _
    ByVal guidDestinationLocationID As System.Nullable(Of System.Guid), _
    ByVal strPipeCondition As String, _
    ByVal strTransactionDescription As String, _
    ByVal strModeOfFailure As String, _
    ByVal guidUserID As System.Nullable(Of System.Guid), _
    ByVal dtTransactionDate As System.Nullable(Of System.DateTime), _
    ByVal dtTransactionUTCDate As System.Nullable(Of System.DateTime), _
    ByVal dtSyncedUTCDate As System.Nullable(Of System.DateTime), _
    ByVal guidLocationID As System.Nullable(Of System.Guid))

        ' The whole insert, including opening the connection, is inside the Try, so any failure is
        ' wrapped as an Insert error.
        Try
            ' The column list and the VALUES list name the same 14 items in the same order. Adding
            ' a column means extending both lists and adding a parameter below.
            Dim strStatement As String = "INSERT INTO [PipeTransaction] ([PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], " + _
            "[SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], " + _
            "[TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID]) VALUES (@PipeTransactionID, @ConnoteNo, @PipeNumber, " + _
            "@TransactionType, @SourceLocationID, @DestinationLocationID, @PipeCondition, @TransactionDescription, @ModeOfFailure, @UserID, " + _
            "@TransactionDate, @TransactionUTCDate, @SyncedUTCDate, @LocationID)"

            ' The connection belongs to this method alone, so the insert is never part of a
            ' caller's transaction.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdInsert As New SqlCommand(strStatement, scConnection)
                    ' The caller's key is written as given. CheckPipeTrasactionExist can tell
                    ' beforehand whether that key is already stored.
                    cmdInsert.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID

                    ' Nothing becomes DBNull.Value in every branch below. Without that the
                    ' parameter would not be sent and the INSERT would fail.
                    If strConnoteNo Is Nothing Then
                        cmdInsert.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' An empty string is stored as an empty value, not as NULL.
                        cmdInsert.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    End If

                    If strPipeNumber Is Nothing Then
                        cmdInsert.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If

                    If strTransactionType Is Nothing Then
                        cmdInsert.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = strTransactionType
                    End If

                    ' An empty Nullable stores NULL. A Nullable with a value is boxed as its plain
                    ' Guid when assigned.
                    If guidSourceLocationID.HasValue = False Then
                        cmdInsert.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                    End If

                    If guidDestinationLocationID.HasValue = False Then
                        cmdInsert.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidDestinationLocationID
                    End If

                    ' Condition and failure text are stored as given, with no trimming or
                    ' validation.
                    If strPipeCondition Is Nothing Then
                        cmdInsert.Parameters.Add("@PipeCondition", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@PipeCondition", SqlDbType.NVarChar).Value = strPipeCondition
                    End If

                    If strTransactionDescription Is Nothing Then
                        cmdInsert.Parameters.Add("@TransactionDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@TransactionDescription", SqlDbType.NVarChar).Value = strTransactionDescription
                    End If

                    If strModeOfFailure Is Nothing Then
                        cmdInsert.Parameters.Add("@ModeOfFailure", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@ModeOfFailure", SqlDbType.NVarChar).Value = strModeOfFailure
                    End If

                    If guidUserID.HasValue = False Then
                        cmdInsert.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                    End If

                    ' SQL Server's datetime accepts only years 1753 through 9999. A value outside
                    ' that range fails at ExecuteNonQuery and is wrapped.
                    If dtTransactionDate.HasValue = False Then
                        cmdInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                    End If

                    If dtTransactionUTCDate.HasValue = False Then
                        cmdInsert.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' No time-zone conversion happens here. The caller supplies the UTC value.
                        cmdInsert.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = dtTransactionUTCDate
                    End If

                    If dtSyncedUTCDate.HasValue = False Then
                        cmdInsert.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' NULL here means the row carries no sync time until a later Update sets
                        ' one.
                        cmdInsert.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                    End If

                    If guidLocationID.HasValue = False Then
                        cmdInsert.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' This is the last of the 14 parameters, matching every placeholder in the
                        ' VALUES list.
                        cmdInsert.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' If the statement fails, for example because the key already exists under a
                    ' unique constraint, nothing is inserted and the wrapper below reports it.
                    cmdInsert.ExecuteNonQuery()
                End Using
                ' Closed explicitly before disposal. Both leave the connection closed.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Any failure becomes an ApplicationException naming Insert, with the original error
            ' kept as InnerException.
            Throw New ApplicationException("clsDBPipeTransaction.Insert: Error inserting record to table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same as the partial Update above on a connection opened and closed here.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPipeTransactionID As System.Guid, _
        ByVal ParamArray aspParams() As SqlParameter)

        ' Builds the same SET fragments as the other partial Updates.
        Dim aList As New List(Of String)
        Try
            ' Validation runs before the connection is opened, so a bad name costs no connection.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try and wrapped by the Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' "@PipeCondition" becomes "[PipeCondition] = @PipeCondition".
                aList.Add("[" + param.ParameterName.TrimStart("@"c) + "] = " + param.ParameterName)
            Next
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + String.Join(", ", aList.ToArray()) + " WHERE [PipeTransactionID] = @PipeTransactionID"
            ' A connection of its own means the update commits immediately and cannot be rolled
            ' back by a caller.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmUpdate As New SqlCommand(strStatement, scConnection)
                    ' The key parameter is typed UniqueIdentifier explicitly, as in the other
                    ' overloads.
                    cmUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID
                    ' The caller's parameter objects are attached unchanged.
                    cmUpdate.Parameters.AddRange(aspParams)
                    ' The affected-row count is discarded, so a missing ID goes unnoticed here as
                    ' in the other Updates.
                    cmUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same message as every Update overload.
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' True when a movement with this PipeTransactionID is already stored.
    ''' </summary>
    Friend Shared Function CheckPipeTrasactionExist(ByVal guidPipeTransactionID As System.Guid) As Boolean
        ' Any failure to reach the database throws rather than returning False. False therefore
        ' always means the query ran and found no row.
        Try
            ' Only the key column is selected, which is enough to count matches.
            Dim strStatement As String = "SELECT [PipeTransactionID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' Explicitly typed, so the comparison is GUID to GUID.
                    cmSelect.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        ' A plain untyped DataTable is used here because only its row count is
                        ' read.
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Returning from inside the Using blocks still disposes the adapter,
                        ' command and connection. No explicit Close is needed.
                        Return dt.Rows.Count > 0
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped with this method's name.
            Throw New ApplicationException("clsDBPipeTransaction.CheckPipeTrasactionExist: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The pipes delivered to a location: its transfer-ins (type "300") between the two dates,
    ''' both included, with the diameter and driving bands of the pipe from the register.
    ''' </summary>
    Friend Shared Function GetPipeDeliveryToSite(ByVal guidLocationID As System.Guid, ByVal dtStartDate As Date, ByVal dtEndDate As Date) As DataTable
        ' Supplies a filter that uses both @StartDate and @EndDate. BETWEEN includes both ends, so
        ' an end date with a zero time of day excludes movements later on that day.
        Return GetPipeDeliveryToSite(guidLocationID, " AND pt.[TransactionDate] BETWEEN @StartDate AND @EndDate", dtStartDate, dtEndDate)
    End Function

    ''' <summary>
    ''' The pipes delivered to a location up to and including dtEndDate (all deliveries so far).
    ''' </summary>
    Friend Shared Function GetPipeDeliveryToSite(ByVal guidLocationID As System.Guid, ByVal dtEndDate As Date) As DataTable
        Return GetPipeDeliveryToSite(guidLocationID, " AND pt.[TransactionDate] <= @EndDate", Nothing, dtEndDate)
    End Function

    ''' <summary>
    ''' The shared body behind both public overloads. strDateFilter only ever receives one of the
    ''' two fixed literals from those overloads.
    ''' </summary>
    Private Shared Function GetPipeDeliveryToSite(ByVal guidLocationID As System.Guid, ByVal strDateFilter As String, ByVal dtStartDate As Date, ByVal dtEndDate As Date) As DataTable
        Try
            ' The INNER JOIN drops movements whose PipeNumber has no row in Pipe, and each
            ' matching Pipe row yields one output row. Rows are ordered oldest first.
            Dim strStatement As String = "SELECT pt.[PipeTransactionID], pt.[ConnoteNo], pt.[PipeNumber], pt.[TransactionDate], p.[PipeDiameter], p.[DrivingBands] " + _
                "FROM [PipeTransaction] AS pt INNER JOIN [Pipe] AS p ON p.[PipeNumber] = pt.[PipeNumber] " + _
                "WHERE pt.[TransactionType] = @TransactionType AND pt.[DestinationLocationID] = @DestinationLocationID" + strDateFilter + _
                " ORDER BY pt.[TransactionDate]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' Each call opens its own connection, outside any caller transaction.
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' The transfer-in type is fixed here, so no caller can ask for another type
                    ' through this method.
                    cmSelect.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = "300"
                    cmSelect.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' @StartDate is added only when a start date other than the Date default was
                    ' given, which matches the filter chosen by the two-argument overload.
                    If dtStartDate <> Nothing Then cmSelect.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    ' @EndDate is always bound, because both filters reference it.
                    cmSelect.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = dtEndDate
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Returning inside the Using blocks still disposes the adapter, command
                        ' and connection.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetPipeDeliveryToSite.
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeDeliveryToSite: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The pipes of a con-note transferred out (type "350") from one location to another that
    ''' have no transfer-in (type "300") of the same con-note at the destination.
    ''' </summary>
    Friend Shared Function GetDeliveryDiscrepancy(ByVal guidSourceLocationID As System.Guid, ByVal guidDestinationLocationID As System.Guid, ByVal strConnoteNo As String) As DataTable
        ' Returns an empty table when every transferred-out pipe has a matching transfer-in.
        Try
            ' The NOT EXISTS does not check pin.SourceLocationID, so a transfer-in of the same
            ' pipe and con-note from any source counts as received. Example: if P1 and P2 left
            ' under con-note C and only P1 has a matching "300" row at the destination, only P2
            ' comes back.
            Dim strStatement As String = "SELECT pt.[PipeTransactionID], pt.[ConnoteNo], pt.[PipeNumber], pt.[PipeCondition], pt.[TransactionDate] " + _
                "FROM [PipeTransaction] AS pt WHERE pt.[TransactionType] = @TransferOut AND pt.[SourceLocationID] = @SourceLocationID " + _
                "AND pt.[DestinationLocationID] = @DestinationLocationID AND pt.[ConnoteNo] = @ConnoteNo " + _
                "AND NOT EXISTS (SELECT pin.[PipeTransactionID] FROM [PipeTransaction] AS pin WHERE pin.[TransactionType] = @TransferIn " + _
                "AND pin.[DestinationLocationID] = pt.[DestinationLocationID] AND pin.[ConnoteNo] = pt.[ConnoteNo] AND pin.[PipeNumber] = pt.[PipeNumber]) " + _
                "ORDER BY pt.[PipeNumber]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The subquery runs in the same statement, so both sides are read on this one
                ' connection.
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' The two type codes are bound as parameters rather than written into the SQL
                    ' text. @TransferOut selects the outer rows and @TransferIn the rows searched
                    ' for.
                    cmSelect.Parameters.Add("@TransferOut", SqlDbType.NVarChar).Value = "350"
                    cmSelect.Parameters.Add("@TransferIn", SqlDbType.NVarChar).Value = "300"
                    cmSelect.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                    cmSelect.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidDestinationLocationID
                    ' The con-note is compared with equality, so partial con-note numbers match
                    ' nothing.
                    cmSelect.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Rows are ordered by pipe number for listing.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetDeliveryDiscrepancy.
            Throw New ApplicationException("clsDBPipeTransaction.GetDeliveryDiscrepancy: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The movements of one type at a location between the two dates, both included: transfer-ins
    ''' ("300") into it, other types out of it. Con-note and pipe number match anywhere (empty
    ''' matches all). The key comes first; store names replace the location IDs.
    ''' </summary>
    Friend Shared Function GetPipeTransDetail(ByVal guidLocationID As System.Guid, ByVal strTransactionType As String, ByVal dtStartDate As Date, ByVal dtEndDate As Date, ByVal strConnoteNo As String, ByVal strPipeNumber As String) As DataTable
        ' Returns an empty table when nothing matches. The filters apply together: type, date
        ' range, both LIKE patterns and the location side chosen below.
        Try
            ' The aliases become the DataTable column names, so callers must read "[Con-note #]",
            ' "[Pipe #]" and the others by these display names. The LEFT JOINs keep movements
            ' whose location has no StoreLocation row, leaving the name NULL.
            Dim strStatement As String = "SELECT pt.[PipeTransactionID], pt.[ConnoteNo] as [Con-note #], pt.[PipeNumber] as [Pipe #], " + _
                "SrcLocation.StoreName as [From Location], DestLocation.StoreName as [To Location], pt.[PipeCondition] as [Pipe Condition], " + _
                "pt.[ModeOfFailure] as [ModeOfFailure], pt.[TransactionDescription] as [Comment], pt.[TransactionDate] as [Trans Date] " + _
                "FROM [PipeTransaction] as pt " + _
                "LEFT JOIN [StoreLocation] as SrcLocation ON SrcLocation.[LocationID] = pt.[SourceLocationID] " + _
                "LEFT JOIN [StoreLocation] as DestLocation ON DestLocation.[LocationID] = pt.[DestinationLocationID] " + _
                "WHERE pt.[TransactionType] = @TransactionType AND pt.[TransactionDate] BETWEEN @StartDate AND @EndDate " + _
                "AND pt.[ConnoteNo] LIKE @ConnoteNo AND pt.[PipeNumber] LIKE @PipeNumber"
            ' The type decides which side of the movement must be this location. Type "300"
            ' filters on the destination; every other value, including Nothing, filters on the
            ' source.
            If strTransactionType = "300" Then
                strStatement += " AND pt.[DestinationLocationID] = @LocationID"
            Else
                strStatement += " AND pt.[SourceLocationID] = @LocationID"
            End If
            ' Newest first, so the latest movements head the list.
            strStatement += " ORDER BY pt.[TransactionDate] DESC"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' The type is compared exactly as passed, with no trimming.
                    cmSelect.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = strTransactionType
                    cmSelect.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    cmSelect.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = dtStartDate
                    cmSelect.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = dtEndDate
                    ' In VB, concatenating Nothing gives an empty string, so a Nothing con-note
                    ' yields "%%" and matches any non-NULL con-note. Rows whose ConnoteNo is NULL
                    ' never satisfy LIKE and are always excluded.
                    cmSelect.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = "%" + strConnoteNo + "%"
                    ' A "%" or "_" inside strPipeNumber acts as a wildcard, because the value is
                    ' used as a LIKE pattern as is.
                    cmSelect.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = "%" + strPipeNumber + "%"
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Disposal of the adapter, command and connection still happens on this
                        ' Return.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetPipeTransDetail.
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTransDetail: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The movements of one type into a location after dtFromDate, newest first, for the tablet
    ''' history. The key is column 0.
    ''' </summary>
    Friend Shared Function GetPipeTransHistory(ByVal guidLocationID As System.Guid, ByVal intTransactionType As Integer, ByVal dtFromDate As Date) As DataTable
        ' Returns an empty table when nothing matches.
        Try
            ' The aliases set the DataTable's column names, such as "[Item]" for the pipe number,
            ' and PipeTransactionID stays first as the key.
            Dim strStatement As String = "SELECT [PipeTransactionID], [PipeNumber] as [Item], [ConnoteNo] as [Con-note #], [PipeCondition] as [Condition], " + _
                "[TransactionDate] as [Date], [ModeOfFailure], [TransactionDescription] as [Comment] FROM [PipeTransaction] " + _
                "WHERE [TransactionType] = @TransactionType AND [DestinationLocationID] = @DestinationLocationID AND [TransactionDate] > @FromDate " + _
                "ORDER BY [TransactionDate] DESC"
            ' Opens its own connection for this one query.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' CStr turns the integer type into text to compare with the NVarChar column.
                    ' 300 becomes "300", so a number with a different text form in the column
                    ' would not match.
                    cmSelect.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = CStr(intTransactionType)
                    ' Only movements whose destination is this location are returned, whatever the
                    ' type.
                    cmSelect.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' The comparison is strictly greater than, so a movement stamped exactly at
                    ' dtFromDate is excluded.
                    cmSelect.Parameters.Add("@FromDate", SqlDbType.DateTime).Value = dtFromDate
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Disposal still happens on this Return.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetPipeTransHistory.
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTransHistory: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The transfer-ins (type "300") of one pipe into a location, newest first.
    ''' </summary>
    Friend Shared Function GetPipeTransferIn4Tablet(ByVal guidLocationID As System.Guid, ByVal strPipeNumber As String) As DataTable
        ' Returns an empty table when the pipe has no transfer-in at this location.
        Try
            ' The pipe number is matched exactly, not with LIKE, so partial numbers find nothing.
            Dim strStatement As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [PipeCondition], [ModeOfFailure], [TransactionDescription], [TransactionDate] " + _
                "FROM [PipeTransaction] WHERE [TransactionType] = @TransactionType AND [DestinationLocationID] = @DestinationLocationID AND [PipeNumber] = @PipeNumber " + _
                "ORDER BY [TransactionDate] DESC"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strStatement, scConnection)
                    ' The type is fixed to transfer-in.
                    cmSelect.Parameters.Add("@TransactionType", SqlDbType.NVarChar).Value = "300"
                    cmSelect.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' The pipe number is compared as given, with no trimming.
                    cmSelect.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    Using daAdapter As New SqlDataAdapter(cmSelect)
                        Dim dt As New DataTable("PipeTransaction")
                        daAdapter.Fill(dt)
                        ' Disposal still happens on this Return.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped failures name GetPipeTransferIn4Tablet.
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTransferIn4Tablet: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The condition of a pipe as scanned in at a location: its transfer-ins there, newest first.
    ''' </summary>
    Friend Shared Function GetTransferInPipeStatus(ByVal guidLocationID As System.Guid, ByVal strPipeNumber As String) As DataTable
        ' Returns exactly what GetPipeTransferIn4Tablet returns, including its column set, its
        ' newest-first order and its error message.
        Return GetPipeTransferIn4Tablet(guidLocationID, strPipeNumber)
    End Function

#End Region

End Class

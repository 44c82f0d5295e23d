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

        Dim aList As New List(Of String)
        Try
            For Each param As SqlParameter In aspParams
                ' Each parameter name, minus its '@', becomes the column name, so every name must
                ' match a PipeTransaction column exactly.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                aList.Add("[" + param.ParameterName.TrimStart("@"c) + "] = " + param.ParameterName)
            Next
            ' Passing @ConnoteNo and @PipeCondition yields "UPDATE [PipeTransaction] SET
            ' [ConnoteNo] = @ConnoteNo, [PipeCondition] = @PipeCondition WHERE [PipeTransactionID]
            ' = @PipeTransactionID". At least one parameter is required, because an empty SET list
            ' is not valid SQL.
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + String.Join(", ", aList.ToArray()) + " WHERE [PipeTransactionID] = @PipeTransactionID"
            Using cmUpdate As New SqlCommand(strStatement, scConnection)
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

        Try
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
                cmdUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID

                ' A parameter whose Value is Nothing is not sent, and SQL Server reports it as
                ' missing. Each absent argument is therefore sent as DBNull.Value.
                If strConnoteNo Is Nothing Then
                    cmdUpdate.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@ConnoteNo", SqlDbType.NVarChar).Value = strConnoteNo
                End If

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

                If guidSourceLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SourceLocationID", SqlDbType.UniqueIdentifier).Value = guidSourceLocationID
                End If

                If guidDestinationLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@DestinationLocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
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

                If guidUserID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@UserID", SqlDbType.UniqueIdentifier).Value = guidUserID
                End If

                If dtTransactionDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                End If

                If dtTransactionUTCDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionUTCDate", SqlDbType.DateTime).Value = dtTransactionUTCDate
                End If

                If dtSyncedUTCDate.HasValue = False Then
                    cmdUpdate.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@SyncedUTCDate", SqlDbType.DateTime).Value = dtSyncedUTCDate
                End If

                If guidLocationID.HasValue = False Then
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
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

        Dim aList As New List(Of String)
        Try
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                aList.Add("[" + param.ParameterName.TrimStart("@"c) + "] = " + param.ParameterName)
            Next
            Dim strStatement As String = "UPDATE [PipeTransaction] SET " + String.Join(", ", aList.ToArray()) + " WHERE [PipeTransactionID] = @PipeTransactionID"
            Using cmUpdate As New SqlCommand(strStatement, scConnection, stTransaction)
                cmUpdate.Parameters.Add("@PipeTransactionID", SqlDbType.UniqueIdentifier).Value = guidPipeTransactionID
                cmUpdate.Parameters.AddRange(aspParams)
                cmUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " + ex.Message, ex)
        End Try
    End Sub

#Region "Get Methods"
    ''' <summary>
    ''' With no WHERE or ORDER BY, which row comes back first is not defined. Returns Nothing when
    ''' the table is empty.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrPipeTransaction
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            ' The Get methods open their own connection from g_strConnectionString, so they run
            ' outside any transaction passed to Update.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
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
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' All conditions are joined with AND. With no parameters this returns the first row of the
    ''' whole table, in no defined order.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrPipeTransaction
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' A DBNull value here gives "[col] = NULL", which matches no row under SQL
                ' Server's default ANSI_NULLS setting.
                aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
            Next
            If aList.Count > 0 Then
                ' For @PipeNumber and @LocationID this appends " WHERE [PipeNumber] = @PipeNumber
                ' AND [LocationID] = @LocationID".
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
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
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                ' The test is on the parameter's Value, not its SqlDbType, so a string-valued
                ' parameter gets LIKE whatever type it declares.
                If TypeOf (param.Value) Is String Then
                    aList.Add("[" + param.ParameterName.Trim("@"c) + "] LIKE " + param.ParameterName)
                Else
                    aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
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
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function


    ''' <summary>
    ''' Returns Nothing when no row has this ID.
    ''' </summary>
    Public Shared Function GetDataRow(ByVal guidPipeTransactionID As System.Guid) As clsDrPipeTransaction
        Dim drData As clsDrPipeTransaction = Nothing
        Try
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    cmSelect.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    Using daData As New SqlDataAdapter(cmSelect)
                        Using dtData As New clsDtPipeTransaction
                            daData.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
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
            Throw New ApplicationException("clsDBPipeTransaction.GetDataRow: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' Returns an empty table, not Nothing, when there are no rows.
    ''' </summary>
    Public Shared Overloads Function GetDataTable() As clsDtPipeTransaction
        Dim dtData As clsDtPipeTransaction
        Try
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDtPipeTransaction
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function

    Public Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As clsDtPipeTransaction
        Dim dtData As clsDtPipeTransaction
        Try
            ' Allows only word characters, brackets, whitespace, commas and dots, as in
            ' "[TransactionDate] DESC, [PipeNumber]". Quotes, semicolons, dashes and parentheses
            ' are rejected.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^[\w\[\]\s,\.]*$") Then
                Throw New ApplicationException("Invalid sort expression.")
            End If
            ' strOrderBy is inserted verbatim after ORDER BY, so it must be the complete sort
            ' list.
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction] ORDER BY " + strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDtPipeTransaction
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row that equals all the given parameters, or an empty table when none match.
    ''' </summary>
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtPipeTransaction
        Dim dtData As clsDtPipeTransaction
        Try
            Dim aList As New List(Of String)
            Dim strSelect As String = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate], [LocationID] FROM [PipeTransaction]"
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + param.ParameterName)
                End If
                aList.Add("[" + param.ParameterName.Trim("@"c) + "] = " + param.ParameterName)
            Next
            If aList.Count > 0 Then
                strSelect += " WHERE " + Join(aList.ToArray(), " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmSelect As New SqlCommand(strSelect, scConnection)
                    cmSelect.Parameters.AddRange(aspParams)
                    Using daData As New SqlDataAdapter(cmSelect)
                        dtData = New clsDtPipeTransaction
                        daData.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetDataTable: Error retrieving data from table ""PipeTransaction"": " + ex.Message, ex)
        End Try
        Return dtData
    End Function
#End Region

#End Region

End Class

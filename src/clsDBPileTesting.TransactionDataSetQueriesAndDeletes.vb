' Reads rows of the PileTesting table into a typed clsDtPileTesting table or clsDsPileTesting
' dataset, and deletes rows by PileTestingID, through shared methods. Each method builds one SQL
' statement and runs it with a SqlCommand, then either fills the typed result through a
' SqlDataAdapter or calls ExecuteNonQuery. Every SELECT returns the same eight columns. The query
' methods differ only in their filter (one PileTestingID, caller-supplied SqlParameters turned
' into equality or LIKE predicates, or none) and in whether caller-supplied ORDER BY text is
' appended. Every method but the single-argument Delete runs on the caller's connection, so the
' caller owns opening, committing and disposing it. Every failure except ThreadAbortException is
' rethrown as an ApplicationException that carries a class and method label plus the table name,
' and keeps the original error as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting

#Region "Methods:Public"

    ''' <summary>
    ''' Fills a new typed clsDtPileTesting with the rows whose PileTestingID equals the given Guid,
    ''' so the result is an empty table, not Nothing, when no row matches. The command is enlisted
    ''' in stTransaction, so when the connection has a pending local transaction this must be that
    ''' transaction or SqlCommand refuses to run.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal guidPileTestingID As Guid) _
                                        As clsDBPileTesting.clsDtPileTesting
        Try
            Const strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, but
            ' leaves an already open connection open, so the caller's connection state is kept
            ' either way.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the UniqueIdentifier type from the Guid, so the ID travels
                ' as a typed parameter instead of as text inside the statement.
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dt As New clsDBPileTesting.clsDtPileTesting
                    daAdapter.Fill(dt)
                    ' Returning from inside both Using blocks still disposes the adapter and
                    ' command before control reaches the caller; the filled table does not depend
                    ' on either.
                    Return dt
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' An abort is rethrown as it is, so the general handler below does not turn it into an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Any other failure is wrapped with the original as InnerException, so the caller sees
            ' the fixed prefix followed by the SQL Server message, for example a timeout or a
            ' login error.
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal guidPileTestingID As Guid) _
                                            As clsDBPileTesting.clsDtPileTesting
        Try
            ' This is a Dim, not a Const, because the statement text depends on strOrderBy.
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID " & _
                                        "ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim dt As New clsDBPileTesting.clsDtPileTesting
                    daAdapter.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataTable: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row of PileTesting, with no filter, into a new clsDsPileTesting.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) _
                                      As clsDsPileTesting
        Try
            Const strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting]"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    ' Passing the source table name 'PileTesting' makes the adapter's default
                    ' mapping put the rows into the dataset's DataTable of that name, and the
                    ' adapter creates that table if the dataset lacks it.
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unfiltered load with the ordering text placed directly after FROM, so '[PileNumber]' yields
    ''' '... FROM [PileTesting] ORDER BY [PileNumber]'. The same precondition on strOrderBy holds as
    ''' in GetDataTableSort.
    ''' </summary>
    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) _
                                          As clsDsPileTesting
        Try
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting] " & _
                                        "ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the WHERE clause from the parameters themselves: each parameter name without its '@'
    ''' is taken as a column and compared for equality, and the predicates are joined with AND. When
    ''' the array is empty no WHERE is added and the whole table is returned.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) _
                                      As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            ' Names are checked before any SQL is sent. A name without the leading '@' throws
            ' inside the Try, so the caller gets it wrapped, for example
            ' 'clsDBPileTesting.GetDataSet: Error retrieving data from table "PileTesting":
            ' Parameter name missing leading '@'. Parameter: Zone'.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends, so '@Zone' becomes '[Zone] = @Zone'. Because the
                ' column name is taken from the parameter name, each name must match a PileTesting
                ' column or SQL Server reports an invalid column.
                lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            ' For example, @Zone and @IsActive give ' WHERE [Zone] = @Zone AND [IsActive] =
            ' @IsActive'. The predicates follow the order of the arguments.
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects are attached to this command and stay in its
                ' collection after it is disposed. A SqlParameter can belong to only one parameter
                ' collection, so each call needs fresh parameter objects.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                          As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If
            ' This comes after the WHERE step because SQL requires ORDER BY to be the last clause
            ' of the SELECT.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                          As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            ' Mixed arguments combine with AND, for example ' WHERE [Zone] = @Zone AND
            ' [PileNumber] LIKE @PileNumber'.
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    Public Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                               ByVal scConnection As SqlConnection, _
                                               ByVal stTransaction As SqlTransaction, _
                                               ByVal ParamArray aspParams() As SqlParameter) _
                                               As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If
            ' The ordering text is appended raw after any WHERE, under the same precondition as in
            ' the other Sort methods.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the single-ID lookup but returns a dataset instead of GetDataTable's typed table. The
    ''' rows land in the dataset's PileTesting table, which is empty when no row has that ID.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidPileTestingID As Guid) _
                                      As clsDsPileTesting
        Try
            Const strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetDataSet: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same ID query as the Guid overload of GetDataSet and returns the same dataset
    ''' shape. The PileTesting table holds every row with that ID, so a caller reading one record
    ''' should handle a table with zero rows.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidPileTestingID As Guid) _
                                      As clsDsPileTesting
        Try
            Const strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                        "FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same equality-only, AND-joined filter as the ParamArray GetDataSet. With no
    ''' parameters it has no WHERE and returns every row of the table.
    ''' </summary>
    Public Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter) _
                                     As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same predicate rule as GetDataSetLike: String values are compared with LIKE and
    ''' every other value with '='. Failures carry the GetRecord label.
    ''' </summary>
    Public Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) _
                                          As clsDsPileTesting
        Try
            Dim lstPredicates As New List(Of String)
            Dim strSQL As String = "SELECT [PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                                    "FROM [PileTesting]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstPredicates.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstPredicates.Count > 0 Then
                strSQL &= " WHERE " & Join(lstPredicates.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Dim ds As New clsDsPileTesting
                    daAdapter.Fill(ds, "PileTesting")
                    Return ds
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.GetRecord: Error retrieving data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens and owns its own connection from g_strConnectionString, so the delete runs outside any
    ''' caller transaction and cannot be rolled back by the caller. A Guid that matches no row
    ''' deletes nothing and raises no error, because the affected-row count from ExecuteNonQuery is
    ''' discarded.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidPileTestingID As Guid)
        Try
            Const strSQL As String = "DELETE FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            ' The Using disposes the connection even when the delete throws, so the connection is
            ' released on every path, not only through the explicit Close.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.Delete: Error deleting data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's connection without a transaction. The connection must already be open,
    ''' because ExecuteNonQuery does not open it, and it must have no pending local transaction, or
    ''' SqlCommand throws. The connection is left open for the caller.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, _
                             ByVal guidPileTestingID As Guid)
        Try
            Const strSQL As String = "DELETE FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.Delete: Error deleting data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction, so the row is removed only if the caller commits,
    ''' and a rollback restores it. Zero matching rows is not an error.
    ''' </summary>
    Public Shared Sub Delete(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidPileTestingID As Guid)
        Try
            Const strSQL As String = "DELETE FROM [PileTesting] " & _
                                        "WHERE [PileTestingID] = @PileTestingID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PileTestingID", guidPileTestingID)
                ' The affected-row count is ignored here too, so a caller that needs to know
                ' whether a row existed must check it separately within the same transaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileTesting.Delete: Error deleting data from table ""PileTesting"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

End Class

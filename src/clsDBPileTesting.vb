' Writes rows to the PileTesting table with parameterized SQL: six Insert overloads add a row, and
' two Update overloads change an existing row found by PileTestingID. The Insert overloads differ
' in two ways. The key is either generated here with Guid.NewGuid and returned, or supplied by the
' caller. The command either opens its own connection from g_strConnectionString, runs on a
' connection the caller passes in, or runs on that connection inside the caller's SqlTransaction.
' Absent optional values are sent as SQL NULL through DBNull, and each method rethrows
' ThreadAbortException unchanged while wrapping any other failure in an ApplicationException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileTesting


#Region "Insert Methods"

    ''' <summary>
    ''' Inserts one row on a connection of its own and returns the new row's key. The caller needs
    ''' no open connection, and the row is committed as soon as ExecuteNonQuery finishes, since no
    ''' transaction is involved.
    ''' </summary>
    Public Shared Function Insert(ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        ' The column list and the VALUES list must stay in the same order. Every @name here must
        ' match a name added to scCommand.Parameters below, or the server rejects the statement
        ' for a missing parameter.
        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' The key is made on the client before the insert, so it is known without reading anything
        ' back from the database. It is also what the function returns on success.
        Dim guidPileTestingID As System.Guid = System.Guid.NewGuid()

        ' Any failure from opening the connection through executing the insert is handled by the
        ' Catch blocks below, so a caller sees either the new key or an exception, never a partial
        ' result.
        Try

            'Connect to the database and execute the query
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' Opening happens inside the Using block, so the connection is disposed on every
                ' path, including when Open itself throws.
                scConnection.Open()

                Using scCommand As New SqlCommand(strCommand, scConnection)

                    ' The key parameter is typed UniqueIdentifier explicitly rather than inferred,
                    ' so it maps to the table's GUID column.
                    scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                    ' A Nothing string cannot be sent as a parameter value, so it is replaced by
                    ' DBNull.Value to store SQL NULL. An empty string is not Nothing and is stored
                    ' as an empty NVARCHAR.
                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' For the nullable Short and DateTime arguments, HasValue decides between NULL
                    ' and the value. For example, Nothing for shtPileTestingType stores NULL,
                    ' while 0 stores the number 0.
                    If shtPileTestingType.HasValue = False Then
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                    End If
                    If strPileTestingTypeName Is Nothing Then
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate.HasValue = False Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' strZone and blnIsActive are assigned as given, without the Nothing-to-DBNull
                    ' mapping used for the fields above. blnIsActive is a plain Boolean, so it
                    ' always carries True or False into the BIT column.
                    scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' The affected-row count returned by ExecuteNonQuery is not used; success is
                    ' signalled only by the absence of an exception.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Dispose at End Using also closes the connection, so a connection is released
                ' even when an exception skips this line.
                scConnection.Close()

            End Using

        Catch EX As Threading.ThreadAbortException

            ' ThreadAbortException is rethrown with a bare Throw, which keeps its original stack
            ' trace, so it passes through without the wrapping applied to other errors below.
            Throw

        Catch ex As Exception

            ' The original exception is kept as InnerException, so the SQL error number and
            ' details stay reachable. Only its Message is copied into the new text after the
            ' method and table prefix.
            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

        ' This line is reached only when the insert succeeded, because both Catch blocks end in
        ' Throw.
        Return guidPileTestingID

    End Function

    ''' <summary>
    ''' Same insert as the function above, but the caller supplies the key, so the caller can know
    ''' the ID in advance. A key already present in the table fails at the server and surfaces as
    ''' the wrapped ApplicationException.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidPileTestingID As System.Guid, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        Try

            'Connect to the database and execute the query
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strCommand, scConnection)

                    scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If shtPileTestingType.HasValue = False Then
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                    End If
                    If strPileTestingTypeName Is Nothing Then
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate.HasValue = False Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Runs the insert on a connection owned by the caller, which must already be open. This method
    ''' neither opens nor closes it, so several calls can share one connection; the caller keeps
    ''' responsibility for disposing it.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' The key is generated before the Try, so a failed insert simply throws and the generated
        ' value is discarded.
        Dim guidPileTestingID As System.Guid = System.Guid.NewGuid()

        Try

            'Execute the query on the given connection
            Using scCommand As New SqlCommand(strCommand, scConnection)

                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType.HasValue = False Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Only the command is disposed at End Using; the caller's connection stays open
                ' after both success and failure.
                scCommand.ExecuteNonQuery()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

        ' The key is returned only after ExecuteNonQuery succeeds on the caller's connection.
        Return guidPileTestingID

    End Function

    ''' <summary>
    ''' Caller-supplied key on a caller-owned open connection. It combines the explicit ID of the
    ''' second overload with the shared connection of the third.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidPileTestingID As System.Guid, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        Try

            'Execute the query on the given connection
            Using scCommand As New SqlCommand(strCommand, scConnection)

                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType.HasValue = False Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

    End Sub

    'Using SQL Transaction 
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        ' In this overload the command is bound to stTransaction through the three-argument
        ' SqlCommand constructor. When the connection has a pending transaction, ADO.NET requires
        ' commands on it to carry that transaction.
        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        ' The returned key belongs to a row that exists only inside the caller's transaction.
        ' Other connections see it only once the caller commits, and it disappears if the caller
        ' rolls back.
        Dim guidPileTestingID As System.Guid = System.Guid.NewGuid()

        Try

            'Execute the query on the given connection and transaction
            Using scCommand As New SqlCommand(strCommand, scConnection, stTransaction)

                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType.HasValue = False Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' A failure here is wrapped and rethrown without touching stTransaction, so the
                ' caller decides whether to roll back. Commit and rollback are never called by
                ' this class.
                scCommand.ExecuteNonQuery()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

        ' The key is returned even though the row is not yet committed; committing stTransaction
        ' is left to the caller.
        Return guidPileTestingID

    End Function

    ''' <summary>
    ''' Transaction-bound insert with a caller-supplied key. It needs an open scConnection and a
    ''' stTransaction begun on that same connection.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileTestingID As System.Guid, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommand As String = "INSERT INTO [PileTesting] " & _
            "([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) VALUES (@PileTestingID, @PileNumber, @PileTestingType, @PileTestingTypeName, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

        Try

            'Execute the query on the given connection and transaction
            Using scCommand As New SqlCommand(strCommand, scConnection, stTransaction)

                ' The caller's key is bound exactly as in the other overloads. Inside a
                ' transaction, a duplicate key error still surfaces immediately at
                ' ExecuteNonQuery, not at commit.
                scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If shtPileTestingType.HasValue = False Then
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                End If
                If strPileTestingTypeName Is Nothing Then
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                End If
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                scCommand.ExecuteNonQuery()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Insert: Error inserting record to table ""PileTesting"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overwrites every non-key column of the row whose PileTestingID matches, including
    ''' CreatedDate. Any Nothing or empty argument therefore clears the stored value to NULL rather
    ''' than leaving it unchanged.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPileTestingID As System.Guid, ByVal strPileNumber As String, ByVal shtPileTestingType As Short?, ByVal strPileTestingTypeName As String, ByVal dtCreatedDate As DateTime?, ByVal dtModifiedDate As DateTime?, ByVal strZone As String, ByVal blnIsActive As Boolean)

        ' The WHERE clause limits the change to the row with the given key. PileTestingID itself
        ' is never changed by this statement.
        Dim strCommand As String = "UPDATE [PileTesting] SET " & _
            "[PileNumber] = @PileNumber, [PileTestingType] = @PileTestingType, [PileTestingTypeName] = @PileTestingTypeName, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate, [Zone] = @Zone, [IsActive] = @IsActive WHERE [PileTestingID] = @PileTestingID"

        Try

            'Connect to the database and execute the query
            Using scConnection As New SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strCommand, scConnection)

                    scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If shtPileTestingType.HasValue = False Then
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingType", SqlDbType.SmallInt).Value = shtPileTestingType
                    End If
                    If strPileTestingTypeName Is Nothing Then
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileTestingTypeName", SqlDbType.NVarChar).Value = strPileTestingTypeName
                    End If
                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If dtModifiedDate.HasValue = False Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' When no row has the given key, ExecuteNonQuery affects 0 rows and returns
                    ' normally. The count is discarded, so a missing row raises no error.
                    scCommand.ExecuteNonQuery()

                End Using

                ' As in Insert, Dispose at End Using would also close the connection if an
                ' exception skipped this call.
                scConnection.Close()

            End Using

        Catch EX As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the supplied parameters. Each parameter name without its
    ''' leading '@' is taken as the column name, so the caller's SqlParameter objects carry both the
    ''' column choice and the typed value.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPileTestingID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' The list collects one "[Column] = @Column" fragment per parameter, in the order the
        ' parameters were given, before any connection is opened.
        Dim lstUpdateStatements As New List(Of String)

        Try

            'Start building the UPDATE statement
            For Each spParam As SqlParameter In aspParams

                ' The check runs on every parameter before the statement is built. The exception
                ' thrown here is itself inside the Try, so it reaches the generic Catch and is
                ' wrapped again with the Update prefix around this message.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'SET [Column] = @Column, 
                lstUpdateStatements.Add("[" & spParam.ParameterName.TrimStart("@"c) & "]" & " = " & spParam.ParameterName)

            Next

            'Build the command
            Dim strCommand As String = "UPDATE [PileTesting] SET " & String.Join(", ", lstUpdateStatements.ToArray) & " WHERE [PileTestingID] = @PileTestingID"

            'Connect to the database and execute the query
            Using scConnection As New SqlConnection(g_strConnectionString)

                ' By this point the SET clause has been built from aspParams. For example,
                ' parameters @Zone and @IsActive give "UPDATE [PileTesting] SET [Zone] = @Zone,
                ' [IsActive] = @IsActive WHERE [PileTestingID] = @PileTestingID". With no
                ' parameters the SET list is empty, the server rejects the statement, and the
                ' error arrives as the wrapped ApplicationException.
                scConnection.Open()

                Using scCommand As New SqlCommand(strCommand, scConnection)

                    ' The key parameter is added here rather than by the caller; it matches the
                    ' fixed WHERE clause appended when the command text was built.
                    scCommand.Parameters.Add("@PileTestingID", SqlDbType.UniqueIdentifier).Value = guidPileTestingID

                    ' The caller's own SqlParameter objects are added to this command's
                    ' collection, so their declared SqlDbType and Value, including any
                    ' DBNull.Value, are used exactly as given.
                    scCommand.Parameters.AddRange(aspParams)

                    ' As in the full Update, no matching row means 0 rows affected and no
                    ' exception.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch EX As Threading.ThreadAbortException

            ' ThreadAbortException is let through unchanged, matching every other method in this
            ' class.
            Throw

        Catch ex As Exception

            ' Errors from name validation, from opening the connection and from the server all end
            ' here with the same Update prefix. The source is distinguished only by the inner
            ' exception and its message.
            Throw New System.ApplicationException("clsDBPileTesting.Update: Error updating record in table ""PileTesting"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

End Class

' Provides SQL Server data access for the StoreLocation table through ADO.NET SqlClient: inserting
' rows, deleting one row by key, listing locations and checking for a clashing store name. Each
' method builds a fixed parameterized statement and binds its arguments, sending Nothing strings
' and empty Nullables as SQL NULL. Insert comes in six overloads that differ in two ways. The
' first is whether LocationID is generated here and returned, or supplied by the caller. The
' second is whose connection is used: one opened from mdlDeclaration.g_strConnectionString and
' disposed within the call, the caller's open connection, or the caller's connection plus its
' transaction. The only shared input is that connection string; the caller-connection overloads
' need the connection open first and leave commit or rollback to the caller, and every failure
' except a thread abort is rethrown as an ApplicationException naming the method and table.
Partial Friend NotInheritable Class clsDBStoreLocation
    ''' <summary>
    ''' Inserts one StoreLocation row on a connection it opens itself and returns the LocationID it
    ''' generated. The key is created here, so callers never pass one. Use an overload taking a
    ''' SqlConnection when the insert must share a connection or transaction with other work.
    ''' </summary>
    Public Shared Function Insert(ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime)) As Guid
        ' Opening the connection sits inside this Try as well, so a bad connection string or an
        ' unreachable server surfaces as the same wrapped ApplicationException as a failed insert.
        Try

            Dim strSQL As String

            ' Parameters are bound by name, not position, so the Add calls below need not follow
            ' this column order. Each @name written here must be added exactly once, or SQL Server
            ' rejects the statement for a missing parameter.
            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            ' The key is fixed on the client before the command runs, so the caller gets it back
            ' without a second query to read it.
            Dim gidLocationID As Guid = Guid.NewGuid()

            ' A new connection is made on each call; with SqlClient's default pooling this reuses
            ' a pooled physical connection. The Using block disposes it even when an exception
            ' escapes.
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                ' Must precede ExecuteNonQuery; a command on a closed connection throws.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = gidLocationID
                    scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                    ' Nothing maps to DBNull.Value because SqlClient treats a parameter whose
                    ' Value is Nothing as not supplied, and the statement then fails; DBNull sends
                    ' an explicit NULL. A zero-length string is not Nothing and is stored as empty
                    ' text, not as NULL.
                    If strStoreCode Is Nothing Then
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                    End If
                    If strAddress Is Nothing Then
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    If strState Is Nothing Then
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    If strPostCode Is Nothing Then
                        ' PostCode is typed NChar while the other text parameters are NVarChar. No
                        ' Size is set on any text parameter, so SqlClient sizes each one from the
                        ' length of the value passed.
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                    End If
                    If strCountry Is Nothing Then
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    If strPhone Is Nothing Then
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                    End If
                    ' HasValue decides between NULL and a value. Assigning the Nullable to Value
                    ' boxes only its underlying Boolean, so True goes out as bit 1 and False as
                    ' bit 0.
                    If Not blnIsManufactory.HasValue Then
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                    End If
                    ' SqlDbType.DateTime is SQL Server's datetime type. A value below its lower
                    ' bound fails the call, and stored times are rounded to 1/300-second steps, so
                    ' a value read back can differ by a few milliseconds from the one passed.
                    If Not dtCreatedDate.HasValue Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' The affected-row count is discarded. If a constraint the table enforces is
                    ' violated, SqlException is raised here and the Catch below wraps it; a single
                    ' INSERT either writes the whole row or none of it.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Dispose at End Using would also close the connection, and that disposal is what
                ' releases it when an exception skips this line.
                scConnection.Close()
            End Using

            ' This is reached only after ExecuteNonQuery returned, so a returned Guid names a row
            ' that was written.
            Return gidLocationID

        Catch ThreadEx As System.Threading.ThreadAbortException
            ' Kept apart from the general handler so that an abort passes upward as
            ' ThreadAbortException instead of being turned into an ApplicationException.
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            ' The original exception is kept as InnerException, so callers can still read
            ' SqlException details such as the error number. The method name in the text is the
            ' same for every Insert overload, so the inner exception is what tells failures apart.
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Function        ' Insert
    ''' <summary>
    ''' Same insert on its own connection, but the caller supplies LocationID. Nothing is returned;
    ''' success is the absence of an exception.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidLocationID As Guid, ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime))
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            ' Opened and disposed within the call; nothing is held between calls, and
            ' mdlDeclaration.g_strConnectionString is read again on each call.
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The given Guid is written without checks. Whether a repeated key is rejected
                    ' depends on the table's constraints, and any rejection arrives as a wrapped
                    ' SqlException.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                    If strStoreCode Is Nothing Then
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                    End If
                    If strAddress Is Nothing Then
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                    End If
                    If strState Is Nothing Then
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                    End If
                    If strPostCode Is Nothing Then
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                    End If
                    If strCountry Is Nothing Then
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                    End If
                    If strPhone Is Nothing Then
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                    End If
                    If Not blnIsManufactory.HasValue Then
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                    End If
                    If Not dtCreatedDate.HasValue Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Sub        ' Insert
    ''' <summary>
    ''' Inserts on a connection the caller owns and returns the generated LocationID. The connection
    ''' must already be open, and it is neither opened nor closed here, so several calls can run
    ''' over one connection. If a local transaction is pending on that connection, SqlClient refuses
    ''' a command without it; use the overload that also takes the SqlTransaction.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime)) As Guid
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            Dim gidLocationID As Guid = Guid.NewGuid()

            ' Only the command is disposed at End Using; the caller's connection stays open for
            ' later commands.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = gidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If Not blnIsManufactory.HasValue Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' Returned only after the insert ran; the connection's state is exactly as the caller
            ' left it.
            Return gidLocationID

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            ' A failure here leaves the caller's connection open and in the caller's hands; only
            ' the command has been released.
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Function        ' Insert
    ''' <summary>
    ''' Uses the caller's open connection together with a caller-supplied key, so this overload does
    ''' no connection handling and no key generation, only binding and one INSERT.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidLocationID As Guid, ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime))
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            ' The command is bound to scConnection without a transaction, so the same rule applies
            ' as in the key-generating connection overload: a pending transaction on that
            ' connection makes execution fail.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If Not blnIsManufactory.HasValue Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.ExecuteNonQuery()
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Sub        ' Insert
    ''' <summary>
    ''' Inserts inside a transaction the caller began on scConnection and returns the generated
    ''' LocationID. The row becomes permanent only when the caller commits; on rollback it
    ''' disappears, though the Guid has already been returned. Commit and rollback are never called
    ''' here.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime)) As Guid
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            Dim gidLocationID As Guid = Guid.NewGuid()

            ' stTransaction must belong to scConnection; SqlClient throws when a command's
            ' transaction comes from another connection or has already been completed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = gidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If Not blnIsManufactory.HasValue Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.ExecuteNonQuery()
            End Using

            ' The Guid names a lasting row only if the caller later commits; after a rollback it
            ' names no row.
            Return gidLocationID

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            ' Wrapping the error does not end the transaction; it stays open for the caller to
            ' commit or roll back.
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Function        ' Insert
    ''' <summary>
    ''' Combines the caller's open connection, its transaction and a key the caller chose. This
    ''' overload neither generates a key nor changes the state of the connection or the transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidLocationID As Guid, ByVal strStoreName As String, ByVal strStoreCode As String, ByVal strAddress As String, ByVal strState As String, ByVal strPostCode As String, ByVal strCountry As String, ByVal strPhone As String, ByVal blnIsManufactory As Nullable(Of Boolean), ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime))
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [StoreLocation] " & _
              "([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate]) " & _
              "VALUES (@LocationID, @StoreName, @StoreCode, @Address, @State, @PostCode, @Country, @Phone, @IsManufactory, @CreatedDate, @ModifiedDate)"

            ' Enlisted the same way as in the key-generating transactional overload; without
            ' stTransaction the command would fail while the transaction is pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName
                If strStoreCode Is Nothing Then
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@StoreCode", SqlDbType.NVarChar).Value = strStoreCode
                End If
                If strAddress Is Nothing Then
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Address", SqlDbType.NVarChar).Value = strAddress
                End If
                If strState Is Nothing Then
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@State", SqlDbType.NVarChar).Value = strState
                End If
                If strPostCode Is Nothing Then
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PostCode", SqlDbType.NChar).Value = strPostCode
                End If
                If strCountry Is Nothing Then
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Country", SqlDbType.NVarChar).Value = strCountry
                End If
                If strPhone Is Nothing Then
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Phone", SqlDbType.NVarChar).Value = strPhone
                End If
                If Not blnIsManufactory.HasValue Then
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                End If
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Once this returns, the row exists within the transaction; it becomes permanent
                ' only on the caller's commit.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.Insert: Error inserting record to table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Sub        ' Insert
    ''' <summary>
    ''' Deletes the StoreLocation row with this LocationID, on its own connection.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidLocationID As Guid)
        Try
            ' Filters on LocationID alone; every row whose LocationID equals the key is removed.
            Dim strSQL As String = "DELETE FROM [StoreLocation] WHERE [LocationID] = @LocationID"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' The affected-row count is ignored, so a key with no matching row deletes
                    ' nothing and raises no error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            ' If another table's constraint still refers to this row, SQL Server rejects the
            ' delete and the error arrives here to be wrapped.
            Throw New System.ApplicationException("clsDBStoreLocation.Delete: Error deleting data from table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Sub        ' Delete

    ''' <summary>
    ''' Returns the locations with this IsManufactory value whose StoreName is LIKE strStoreName
    ''' (the caller puts in the wildcards), sorted by name.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal blnIsManufactory As Boolean, ByVal strStoreName As String) As clsDtStoreLocation
        ' Declared outside the Try so it is in scope at the final Return. Every failure leaves
        ' through the Catch, so that Return is reached only after Fill has run.
        Dim dtStoreLocation As clsDtStoreLocation

        Try
            ' Rows whose IsManufactory is NULL never match, since comparing NULL with either bit
            ' value is not true. Rows inserted with no IsManufactory value are therefore missing
            ' from both the True and the False result.
            Dim strSQL As String = "SELECT [LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate], [ModifiedDate] " & _
                "FROM [StoreLocation] WHERE [IsManufactory] = @IsManufactory AND [StoreName] LIKE @StoreName ORDER BY [StoreName]"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@IsManufactory", SqlDbType.Bit).Value = blnIsManufactory
                    ' LIKE treats %, _ and bracket sets in the argument as wildcards. For example,
                    ' %Road returns names ending in Road, while Road with no wildcard returns only
                    ' names equal to Road. An underscore in the argument matches any single
                    ' character at that spot.
                    scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName

                    Using daData As New SqlClient.SqlDataAdapter(scCommand)
                        dtStoreLocation = New clsDtStoreLocation()
                        ' Fill runs on the connection that is already open and leaves it open. It
                        ' adds one row per result row to the new table, matching result columns to
                        ' table columns by name.
                        daData.Fill(dtStoreLocation)
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetDataTable: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try

        ' With no matches the table comes back empty, not Nothing.
        Return dtStoreLocation
    End Function        ' GetDataTable

    ''' <summary>
    ''' True when a location other than guidLocationID already has the name strStoreName.
    ''' </summary>
    Public Shared Function CheckExistForUpdating(ByVal guidLocationID As Guid, ByVal strStoreName As String) As Boolean
        Try
            ' Excluding the row being edited lets it keep its own name. Example: with row A named
            ' North and row B named South, checking A's key with South returns True and checking
            ' A's key with North returns False. Whether case matters in the = comparison depends
            ' on the StoreName column's collation.
            Dim strSQL As String = "SELECT [LocationID], [StoreName] FROM [StoreLocation] WHERE [LocationID] <> @LocationID AND [StoreName] = @StoreName"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    scCommand.Parameters.Add("@StoreName", SqlDbType.NVarChar).Value = strStoreName

                    Using daData As New SqlClient.SqlDataAdapter(scCommand)
                        ' A plain DataTable is enough here, because only its row count is read.
                        Dim dtStoreLocation As New DataTable("StoreLocation")
                        daData.Fill(dtStoreLocation)
                        ' Returning from inside the Using blocks still disposes the adapter, the
                        ' command and the connection. Two or more clashing rows give the same True
                        ' as one.
                        Return dtStoreLocation.Rows.Count > 0
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.CheckExistForUpdating: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Function        ' CheckExistForUpdating

    ''' <summary>
    ''' Returns LocationID and StoreName of every location, sorted by name, for the location
    ''' drop-downs (DisplayMember StoreName, ValueMember LocationID).
    ''' </summary>
    Public Shared Function GetStoreLocationList() As DataTable
        Try
            ' There is no filter, so the list includes manufactory and non-manufactory locations
            ' alike, as well as rows whose IsManufactory is NULL.
            Dim strSQL As String = "SELECT [LocationID], [StoreName] FROM [StoreLocation] ORDER BY [StoreName]"

            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using daData As New SqlClient.SqlDataAdapter(scCommand)
                        Dim dtStoreLocation As New DataTable("StoreLocation")
                        ' Fill copies the rows into memory, so the returned table stays usable
                        ' after the connection is disposed; with no locations it is returned
                        ' empty.
                        daData.Fill(dtStoreLocation)
                        Return dtStoreLocation
                    End Using
                End Using
            End Using

        Catch ThreadEx As System.Threading.ThreadAbortException
            Throw            ' Re-throw ThreadAbort exception
        Catch ex As Exception
            Throw New System.ApplicationException("clsDBStoreLocation.GetStoreLocationList: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try
    End Function        ' GetStoreLocationList

End Class

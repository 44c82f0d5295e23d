' Reads and writes rows of the PipeExtension table through ADO.NET SqlClient, and joins the
' Welding table in for one report query. Five Insert overloads write the same twelve columns and
' differ only in who supplies the key and the connection. Some open and close their own connection
' from g_strConnectionString, others use an open connection the caller passes in, and one enlists
' in the caller's transaction. The read methods each fill and return a new disconnected DataTable
' ordered by CreatedDate (StartDate for the splice report), and Delete removes one row by key.
' Every member is Shared and keeps no state, and each turns failures into an ApplicationException
' holding the original as inner exception, while ThreadAbortException passes through unchanged.
Partial Friend NotInheritable Class clsDBPipeExtension

    ''' <summary>
    ''' Generates a new key, opens its own connection and inserts one row, then returns the key so
    ''' the caller can refer to the row later, for example in Delete. The key is returned only after
    ''' ExecuteNonQuery succeeds; if the insert fails, the exception propagates and the generated
    ''' Guid is never seen. The Guid and Date arguments are Nullable so that "no value" can be told
    ''' apart from a real value and written as NULL.
    ''' </summary>
    Public Shared Function Insert(ByVal guidPipeRecordID As Nullable(Of Guid), _
                                  ByVal strPileNumber As String, _
                                  ByVal strPipeNumber As String, _
                                  ByVal guidLocationID As Nullable(Of Guid), _
                                  ByVal strLength As String, _
                                  ByVal strSignature As String, _
                                  ByVal dtCreatedDate As Nullable(Of Date), _
                                  ByVal dtModifiedDate As Nullable(Of Date), _
                                  ByVal strLengthTrimmedForWeldPrep As String, _
                                  ByVal strOperatorName As String, _
                                  ByVal strFirstPipeNumber As String) As Guid

        Try
            ' The column list and the VALUES list must keep the same order and the same count,
            ' twelve each. The statement text is fixed and every value travels as a parameter, so
            ' no argument text is ever spliced into the SQL.
            Const cstrSqlInsert As String = "INSERT INTO [PipeExtension] (" + _
                                            "[PipeExtensionID], " + _
                                            "[PipeRecordID], " + _
                                            "[PileNumber], " + _
                                            "[PipeNumber], " + _
                                            "[LocationID], " + _
                                            "[Length], " + _
                                            "[Signature], " + _
                                            "[CreatedDate], " + _
                                            "[ModifiedDate], " + _
                                            "[LengthTrimmedForWeldPrep], " + _
                                            "[OperatorName], " + _
                                            "[FirstPipeNumber]) " + _
                                            "VALUES (" + _
                                            "@PipeExtensionID, " + _
                                            "@PipeRecordID, " + _
                                            "@PileNumber, " + _
                                            "@PipeNumber, " + _
                                            "@LocationID, " + _
                                            "@Length, " + _
                                            "@Signature, " + _
                                            "@CreatedDate, " + _
                                            "@ModifiedDate, " + _
                                            "@LengthTrimmedForWeldPrep, " + _
                                            "@OperatorName, " + _
                                            "@FirstPipeNumber)"

            ' The key is made on the client and sent in the insert, so the method knows it without
            ' a second query to read back a server-generated value.
            Dim guidPipeExtensionID As Guid = Guid.NewGuid

            ' The Using blocks dispose the command and the connection even when ExecuteNonQuery
            ' throws, so a failed insert does not leave the connection open.
            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlInsert, scConnection)
                    ' The key is the only value that can never be NULL here, because it is a
                    ' non-Nullable Guid.
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    ' Each optional value follows the same pattern. A Nullable without a value, or
                    ' a string that is Nothing, is sent as DBNull.Value, because SqlClient treats
                    ' a parameter whose Value is Nothing as not supplied rather than as NULL. A
                    ' Nullable that has a value boxes to its plain Guid or Date.
                    If Not guidPipeRecordID.HasValue Then scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    ' An empty string is not Nothing, so "" is stored as an empty string, not
                    ' NULL. NVarChar parameters are added without a size, so SqlClient sizes each
                    ' one from the length of the value it carries.
                    If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    If strPipeNumber Is Nothing Then scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    If strLength Is Nothing Then scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    If strSignature Is Nothing Then scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                    ' SqlDbType.DateTime only covers the years 1753 to 9999. A Date outside that
                    ' range, such as Date.MinValue, fails when the command runs and comes back
                    ' wrapped in ApplicationException.
                    If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    If strLengthTrimmedForWeldPrep Is Nothing Then scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                    If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    If strFirstPipeNumber Is Nothing Then scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                    ' The affected-row count is not read; success is judged only by the absence of
                    ' an exception.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The connection is closed explicitly here and disposed again at End Using, which
                ' is harmless. On an exception, only the disposal runs.
                scConnection.Close()
            End Using

            Return guidPipeExtensionID

        Catch eError As Threading.ThreadAbortException
            ' ThreadAbortException is caught before the general handler and rethrown as is, so a
            ' thread abort keeps its own type instead of being wrapped below.
            Throw
        Catch eError As Exception
            ' Any other failure (opening the connection, a conversion, or a rejection by the
            ' server) becomes an ApplicationException naming the method and the table. The
            ' original exception is kept as InnerException and holds the real cause.
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' Performs the same insert as the first overload, but the caller supplies the key, and nothing
    ''' is returned, so the caller must keep that Guid. The key is not checked here. Whether a
    ''' repeated key is rejected depends on the table itself, and any rejection arrives as
    ''' ApplicationException.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidPipeExtensionID As Guid, _
                              ByVal guidPipeRecordID As Nullable(Of Guid), _
                              ByVal strPileNumber As String, _
                              ByVal strPipeNumber As String, _
                              ByVal guidLocationID As Nullable(Of Guid), _
                              ByVal strLength As String, _
                              ByVal strSignature As String, _
                              ByVal dtCreatedDate As Nullable(Of Date), _
                              ByVal dtModifiedDate As Nullable(Of Date), _
                              ByVal strLengthTrimmedForWeldPrep As String, _
                              ByVal strOperatorName As String, _
                              ByVal strFirstPipeNumber As String)

        Try
            Const cstrSqlInsert As String = "INSERT INTO [PipeExtension] (" + _
                                                           "[PipeExtensionID], " + _
                                                           "[PipeRecordID], " + _
                                                           "[PileNumber], " + _
                                                           "[PipeNumber], " + _
                                                           "[LocationID], " + _
                                                           "[Length], " + _
                                                           "[Signature], " + _
                                                           "[CreatedDate], " + _
                                                           "[ModifiedDate], " + _
                                                           "[LengthTrimmedForWeldPrep], " + _
                                                           "[OperatorName], " + _
                                                           "[FirstPipeNumber]) " + _
                                                           "VALUES (" + _
                                                           "@PipeExtensionID, " + _
                                                           "@PipeRecordID, " + _
                                                           "@PileNumber, " + _
                                                           "@PipeNumber, " + _
                                                           "@LocationID, " + _
                                                           "@Length, " + _
                                                           "@Signature, " + _
                                                           "@CreatedDate, " + _
                                                           "@ModifiedDate, " + _
                                                           "@LengthTrimmedForWeldPrep, " + _
                                                           "@OperatorName, " + _
                                                           "@FirstPipeNumber)"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlInsert, scConnection)
                    ' The caller's key goes in unchanged; every other parameter is bound exactly
                    ' as in the first overload.
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    If Not guidPipeRecordID.HasValue Then scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    If strPipeNumber Is Nothing Then scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    If strLength Is Nothing Then scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    If strSignature Is Nothing Then scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                    If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    If strLengthTrimmedForWeldPrep Is Nothing Then scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                    If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    If strFirstPipeNumber Is Nothing Then scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Sub

    ''' <summary>
    ''' Uses a connection the caller has already opened and neither opens nor closes it, so several
    ''' calls can share one connection. The connection must be Open; otherwise ExecuteNonQuery
    ''' throws InvalidOperationException, which is wrapped like any other error. While that
    ''' connection has a pending local transaction, SqlClient requires the command's Transaction to
    ''' be set, so the transaction overload must be used instead.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal guidPipeRecordID As Nullable(Of Guid), _
                                     ByVal strPileNumber As String, _
                                     ByVal strPipeNumber As String, _
                                     ByVal guidLocationID As Nullable(Of Guid), _
                                     ByVal strLength As String, _
                                     ByVal strSignature As String, _
                                     ByVal dtCreatedDate As Nullable(Of Date), _
                                     ByVal dtModifiedDate As Nullable(Of Date), _
                                     ByVal strLengthTrimmedForWeldPrep As String, _
                                     ByVal strOperatorName As String, _
                                     ByVal strFirstPipeNumber As String) As Guid

        Try
            Const cstrSqlInsert As String = "INSERT INTO [PipeExtension] (" + _
                                            "[PipeExtensionID], " + _
                                            "[PipeRecordID], " + _
                                            "[PileNumber], " + _
                                            "[PipeNumber], " + _
                                            "[LocationID], " + _
                                            "[Length], " + _
                                            "[Signature], " + _
                                            "[CreatedDate], " + _
                                            "[ModifiedDate], " + _
                                            "[LengthTrimmedForWeldPrep], " + _
                                            "[OperatorName], " + _
                                            "[FirstPipeNumber]) " + _
                                            "VALUES (" + _
                                            "@PipeExtensionID, " + _
                                            "@PipeRecordID, " + _
                                            "@PileNumber, " + _
                                            "@PipeNumber, " + _
                                            "@LocationID, " + _
                                            "@Length, " + _
                                            "@Signature, " + _
                                            "@CreatedDate, " + _
                                            "@ModifiedDate, " + _
                                            "@LengthTrimmedForWeldPrep, " + _
                                            "@OperatorName, " + _
                                            "@FirstPipeNumber)"

            Dim guidPipeExtensionID As Guid = Guid.NewGuid

            ' Only the command is disposed here. The connection belongs to the caller and is still
            ' open after this method returns.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlInsert, scConnection)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                If Not guidPipeRecordID.HasValue Then scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                If strPipeNumber Is Nothing Then scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                If strLength Is Nothing Then scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                If strSignature Is Nothing Then scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                If strLengthTrimmedForWeldPrep Is Nothing Then scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                If strFirstPipeNumber Is Nothing Then scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                scCommand.ExecuteNonQuery()
            End Using

            Return guidPipeExtensionID

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' Combines both variations above: the caller's open connection and the caller's key, with no
    ''' return value. The same rule holds that the connection must be open and must not have a
    ''' pending local transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                               ByVal guidPipeExtensionID As Guid, _
                               ByVal guidPipeRecordID As Nullable(Of Guid), _
                               ByVal strPileNumber As String, _
                               ByVal strPipeNumber As String, _
                               ByVal guidLocationID As Nullable(Of Guid), _
                               ByVal strLength As String, _
                               ByVal strSignature As String, _
                               ByVal dtCreatedDate As Nullable(Of Date), _
                               ByVal dtModifiedDate As Nullable(Of Date), _
                               ByVal strLengthTrimmedForWeldPrep As String, _
                               ByVal strOperatorName As String, _
                               ByVal strFirstPipeNumber As String)

        Try
            Const cstrSqlInsert As String = "INSERT INTO [PipeExtension] (" + _
                                                           "[PipeExtensionID], " + _
                                                           "[PipeRecordID], " + _
                                                           "[PileNumber], " + _
                                                           "[PipeNumber], " + _
                                                           "[LocationID], " + _
                                                           "[Length], " + _
                                                           "[Signature], " + _
                                                           "[CreatedDate], " + _
                                                           "[ModifiedDate], " + _
                                                           "[LengthTrimmedForWeldPrep], " + _
                                                           "[OperatorName], " + _
                                                           "[FirstPipeNumber]) " + _
                                                           "VALUES (" + _
                                                           "@PipeExtensionID, " + _
                                                           "@PipeRecordID, " + _
                                                           "@PileNumber, " + _
                                                           "@PipeNumber, " + _
                                                           "@LocationID, " + _
                                                           "@Length, " + _
                                                           "@Signature, " + _
                                                           "@CreatedDate, " + _
                                                           "@ModifiedDate, " + _
                                                           "@LengthTrimmedForWeldPrep, " + _
                                                           "@OperatorName, " + _
                                                           "@FirstPipeNumber)"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlInsert, scConnection)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                If Not guidPipeRecordID.HasValue Then scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                If strPipeNumber Is Nothing Then scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                If strLength Is Nothing Then scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                If strSignature Is Nothing Then scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                If strLengthTrimmedForWeldPrep Is Nothing Then scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                If strFirstPipeNumber Is Nothing Then scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                scCommand.ExecuteNonQuery()
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction, so the row becomes permanent only when the caller
    ''' commits and disappears on rollback. stTransaction must belong to scConnection; if the pair
    ''' does not match, SqlClient throws, and that error is wrapped like other failures. The
    ''' returned key can be used by later commands in the same transaction before the commit.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal guidPipeRecordID As Nullable(Of Guid), _
                                     ByVal strPileNumber As String, _
                                     ByVal strPipeNumber As String, _
                                     ByVal guidLocationID As Nullable(Of Guid), _
                                     ByVal strLength As String, _
                                     ByVal strSignature As String, _
                                     ByVal dtCreatedDate As Nullable(Of Date), _
                                     ByVal dtModifiedDate As Nullable(Of Date), _
                                     ByVal strLengthTrimmedForWeldPrep As String, _
                                     ByVal strOperatorName As String, _
                                     ByVal strFirstPipeNumber As String) As Guid

        Try
            Const cstrSqlInsert As String = "INSERT INTO [PipeExtension] (" + _
                                            "[PipeExtensionID], " + _
                                            "[PipeRecordID], " + _
                                            "[PileNumber], " + _
                                            "[PipeNumber], " + _
                                            "[LocationID], " + _
                                            "[Length], " + _
                                            "[Signature], " + _
                                            "[CreatedDate], " + _
                                            "[ModifiedDate], " + _
                                            "[LengthTrimmedForWeldPrep], " + _
                                            "[OperatorName], " + _
                                            "[FirstPipeNumber]) " + _
                                            "VALUES (" + _
                                            "@PipeExtensionID, " + _
                                            "@PipeRecordID, " + _
                                            "@PileNumber, " + _
                                            "@PipeNumber, " + _
                                            "@LocationID, " + _
                                            "@Length, " + _
                                            "@Signature, " + _
                                            "@CreatedDate, " + _
                                            "@ModifiedDate, " + _
                                            "@LengthTrimmedForWeldPrep, " + _
                                            "@OperatorName, " + _
                                            "@FirstPipeNumber)"

            Dim guidPipeExtensionID As Guid = Guid.NewGuid

            ' Passing the transaction to the SqlCommand constructor is what enlists the insert.
            ' Without it, the command would fail on a connection that has a pending transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlInsert, scConnection, stTransaction)
                scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                If Not guidPipeRecordID.HasValue Then scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                If strPipeNumber Is Nothing Then scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                If strLength Is Nothing Then scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                If strSignature Is Nothing Then scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                If strLengthTrimmedForWeldPrep Is Nothing Then scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@LengthTrimmedForWeldPrep", SqlDbType.NVarChar).Value = strLengthTrimmedForWeldPrep
                If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                If strFirstPipeNumber Is Nothing Then scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = DBNull.Value Else scCommand.Parameters.Add("@FirstPipeNumber", SqlDbType.NVarChar).Value = strFirstPipeNumber
                scCommand.ExecuteNonQuery()
            End Using

            ' If the caller later rolls back, this key no longer names any row.
            Return guidPipeExtensionID

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.Insert: Error inserting record to table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the extension with this key, on its own connection.
    ''' </summary>
    Public Shared Sub Delete(ByVal guidPipeExtensionID As Guid)

        Try
            Const cstrSqlDelete As String = "DELETE FROM [PipeExtension] WHERE [PipeExtensionID] = @PipeExtensionID"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlDelete, scConnection)
                    scCommand.Parameters.Add("@PipeExtensionID", SqlDbType.UniqueIdentifier).Value = guidPipeExtensionID
                    ' A key with no matching row deletes nothing and raises no error, because the
                    ' affected-row count returned here is not checked.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.Delete: Error deleting data from table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Sub

    ''' <summary>
    ''' Lists the extensions matching every supplied parameter (each named "@" + column), oldest
    ''' first. The key comes first; the trimmed length is returned as [Length Trimmed].
    ''' </summary>
    Public Shared Function GetPileExtension(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Collects one "[Column] = @Column" condition per parameter. The conditions are joined
        ' with AND, so a row must match every parameter to be returned.
        Dim lstWhere As New List(Of String)
        ' Only seven columns are selected. A filter may still name any column of PipeExtension,
        ' such as @PipeRecordID, because the WHERE clause is built from the parameter names and
        ' not from this list.
        Dim strSql As String = "SELECT [PipeExtensionID], [PileNumber], [PipeNumber], [Length], " + _
                               "[LengthTrimmedForWeldPrep] AS [Length Trimmed], [OperatorName], [CreatedDate] FROM [PipeExtension]"

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name must begin with "@" because the same name is used both as the column
                ' (after trimming) and as the parameter reference. This throw is inside the Try,
                ' so the general Catch below wraps it again, and this message ends up in the inner
                ' exception.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If
                ' Trim removes "@" from both ends of the name to get the column. With parameters
                ' @PileNumber and @OperatorName, strSql becomes "... FROM [PipeExtension] WHERE
                ' [PileNumber] = @PileNumber AND [OperatorName] = @OperatorName ORDER BY
                ' [CreatedDate]".
                lstWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, and every row of the table is returned.
            If lstWhere.Count > 0 Then strSql += " WHERE " + Join(lstWhere.ToArray(), " AND ")
            ' ORDER BY is appended after the optional WHERE, so the clause order stays valid in
            ' both cases.
            strSql += " ORDER BY [CreatedDate]"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
                    ' The same parameter objects the WHERE clause was built from are attached
                    ' here, so each condition has its value. A SqlParameter can belong to only one
                    ' parameter collection at a time, so callers must pass new parameter objects
                    ' on each call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Dim dtPipeExtension As New DataTable("PipeExtension")
                        ' Fill finds the connection already open and leaves it open; the Using
                        ' blocks close it. A query with no matches gives a table that has the
                        ' selected columns but no rows.
                        daAdapter.Fill(dtPipeExtension)
                        ' Returning from inside the Using blocks still disposes the adapter, the
                        ' command and the connection. The DataTable is disconnected and outlives
                        ' them.
                        Return dtPipeExtension
                    End Using
                End Using
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetPileExtension: Error retrieving data from table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' The extensions of a pile made before dtBefore, with the same columns as GetPileExtension.
    ''' </summary>
    Public Shared Function GetPreviousPileExtension(ByVal strPileNumber As String, ByVal dtBefore As Date) As DataTable

        Try
            ' The comparison on CreatedDate is strict, so an extension created exactly at dtBefore
            ' is left out. A row whose CreatedDate is NULL never satisfies "<" and is never
            ' returned.
            Const cstrSqlSelect As String = "SELECT [PipeExtensionID], [PileNumber], [PipeNumber], [Length], " + _
                                            "[LengthTrimmedForWeldPrep] AS [Length Trimmed], [OperatorName], [CreatedDate] FROM [PipeExtension] " + _
                                            "WHERE [PileNumber] = @PileNumber AND [CreatedDate] < @CreatedDate ORDER BY [CreatedDate]"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlSelect, scConnection)
                    ' strPileNumber must not be Nothing, because SqlClient treats a Nothing value
                    ' as a parameter that was not supplied and the query fails. Even DBNull would
                    ' match no row under "=".
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' dtBefore is sent as SQL DateTime, so the 1753-to-9999 range applies here as
                    ' in the inserts.
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtBefore
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Dim dtPipeExtension As New DataTable("PipeExtension")
                        daAdapter.Fill(dtPipeExtension)
                        Return dtPipeExtension
                    End Using
                End Using
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetPreviousPileExtension: Error retrieving data from table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' Every extension (splice) of a pile, oldest first, with all its columns.
    ''' </summary>
    Public Shared Function GetRecordByPileNumber(ByVal strPileNumber As String) As DataTable

        Try
            ' Unlike GetPileExtension, this returns all twelve columns under their own names,
            ' including FirstPipeNumber and the unaliased LengthTrimmedForWeldPrep.
            Const cstrSqlSelect As String = "SELECT [PipeExtensionID], [PipeRecordID], [PileNumber], [PipeNumber], [LocationID], [Length], [Signature], " + _
                                            "[CreatedDate], [ModifiedDate], [LengthTrimmedForWeldPrep], [OperatorName], [FirstPipeNumber] " + _
                                            "FROM [PipeExtension] WHERE [PileNumber] = @PileNumber ORDER BY [CreatedDate]"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlSelect, scConnection)
                    ' The match is "=" on PileNumber, so the server's collation decides case and
                    ' trailing-space sensitivity. A pile number of Nothing makes the query fail,
                    ' as in GetPreviousPileExtension.
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Dim dtPipeExtension As New DataTable("PipeExtension")
                        daAdapter.Fill(dtPipeExtension)
                        Return dtPipeExtension
                    End Using
                End Using
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetRecordByPileNumber: Error retrieving data from table ""PipeExtension"": " + eError.Message, eError)
        End Try

    End Function

    ''' <summary>
    ''' The welding record of one splice of a pile with its extension: the columns of the pile
    ''' splice report (first pipe, splice number and length, weather, preparation, verticality,
    ''' inspection and the inspector's signature).
    ''' </summary>
    Public Shared Function GetPileSpliceRecord(ByVal strPileNumber As String, ByVal strSpliceNumber As String) As DataTable

        Try
            ' The LEFT JOIN keeps every welding row for the pile and pipe even when no
            ' PipeExtension row matches; the pext columns are then DBNull. If several extensions
            ' share the same pile and pipe numbers, each welding row appears once per matching
            ' extension. For example, one weld and two matching extensions give two rows, which
            ' carry the same welding data but different Length values.
            Const cstrSqlSelect As String = "SELECT w.[WeldingID], w.[PileNumber], pext.[FirstPipeNumber], w.[PipeNumber], w.[StartDate], " + _
                                            "w.[PileLength], w.[PileDiameter], pext.[Length], pext.[LengthTrimmedForWeldPrep], w.[IsVerticalitySquare], " + _
                                            "w.[IsSunny], w.[IsOvercast], w.[IsCold], w.[IsWet], w.[IsRaining], w.[IsCleanWithBrush], w.[IsCleanUseGrinder], " + _
                                            "w.[IsSandBlast], w.[IsPreheat], w.[IsOther], w.[PileSurfaceOther], w.[WeldBatchNo], w.[WeldProcedure], w.[WelderName], " + _
                                            "w.[WeldVerticalityH], w.[WeldVerticalityV], w.[WeldWithInToleranceH], w.[WeldWithInToleranceV], " + _
                                            "w.[SpliceVerticalityH], w.[SpliceVerticalityV], w.[SpliceWithInToleranceH], w.[SpliceWithInToleranceV], " + _
                                            "w.[WeldMeetInspection], w.[InspectionComment], w.[InspectorSignature], w.[InspectorSignDate] " + _
                                            "FROM [Welding] AS w LEFT JOIN [PipeExtension] AS pext ON pext.[PileNumber] = w.[PileNumber] AND pext.[PipeNumber] = w.[PipeNumber] " + _
                                            "WHERE w.[PileNumber] = @PileNumber AND w.[PipeNumber] = @PipeNumber ORDER BY w.[StartDate]"

            Using scConnection = New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(cstrSqlSelect, scConnection)
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' The splice number is matched against the PipeNumber column of Welding, and
                    ' through the join against the PipeNumber of PipeExtension.
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strSpliceNumber
                    Using daAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Dim dtSplice As New DataTable("PileSplice")
                        ' Rows come back ordered by the weld's StartDate. Because the filter is on
                        ' Welding's columns, a splice with an extension but no welding row yields
                        ' an empty table.
                        daAdapter.Fill(dtSplice)
                        Return dtSplice
                    End Using
                End Using
            End Using

        Catch eError As Threading.ThreadAbortException
            Throw
        Catch eError As Exception
            Throw New ApplicationException("clsDBPipeExtension.GetPileSpliceRecord: Error retrieving data from table ""Welding"": " + eError.Message, eError)
        End Try

    End Function

End Class

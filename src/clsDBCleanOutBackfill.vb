' Runs single SQL statements against the CleanOutBackfill table in SQL Server, as shared routines
' that hold no state between calls. The routines insert rows, delete them, read them back with
' optional filters or per pile, build a date-range length report joined to PileSchedule, and
' collapse duplicate pile numbers. Each routine opens its own connection from
' g_strConnectionString, except the two Insert overloads that run on a connection the caller
' passes in and leaves open. Any failure other than a thread abort reaches the caller as an
' ApplicationException carrying the original exception inside it. The per-pile read and the
' duplicate removal sort the same way, by ProcessDate then CreatedDate, newest first, so both
' treat the same row as the latest.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBCleanOutBackfill
    ''' <summary>
    ''' Inserts a record to the CleanOutBackfill table.
    ''' </summary>
    ''' <param name="strPileNumber">An Optional String parameter.</param>
    ''' <param name="guidLocationID">An Optional Nullable(Of Guid) parameter.</param>
    ''' <param name="strSpecifiedLength">An Optional String parameter.</param>
    ''' <param name="strActualLength">An Optional String parameter.</param>
    ''' <param name="dtProcessDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strDrillRigNo">An Optional String parameter.</param>
    ''' <param name="strSpoil">An Optional String parameter.</param>
    ''' <param name="strOperatorName">An Optional String parameter.</param>
    ''' <param name="dtCreatedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="dtModifiedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strPlugDepthBefore">An Optional String parameter.</param>
    ''' <param name="strPlugDepthAfter">An Optional String parameter.</param>
    ''' <param name="strComment">An Optional String parameter.</param>
    ''' <returns>Returns the guidCleanOutBackfillID of the inserted record.</returns>
    ''' <remarks>This Insert function will create a connection to the database.</remarks>

    Public Overloads Shared Function Insert(ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strSpecifiedLength As String, ByVal strActualLength As String, ByVal dtProcessDate As Nullable(Of DateTime), _
        ByVal strDrillRigNo As String, ByVal strSpoil As String, ByVal strOperatorName As String, _
        ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String) As Guid
        ' The column list and the VALUES list pair up by position, fourteen entries each, and
        ' every Insert overload holds its own identical copy of this text. A column change
        ' therefore has to be made in each copy and in that overload's parameter lines. Because
        ' every column is named explicitly, a column that receives DBNull is stored as NULL, and a
        ' database default on that column does not apply.
        Const strSql As String = "INSERT INTO [CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], " & _
            "[ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], " & _
            "[PlugDepthAfter], [Comment]) VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, " & _
            "@ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

        ' The key is made on the client before any connection is opened, so the caller learns it
        ' without reading the row back. If the insert throws, the exception leaves the method and
        ' this value is never handed out.
        Dim guidCleanOutBackfillID As Guid = Guid.NewGuid

        Try
            ' This overload owns its connection. It is built from g_strConnectionString, opened on
            ' the next line, and released by the Using block even when a later step throws.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    '    'Add each parameter and Value
                    scCommand.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                    ' Only Nothing becomes DBNull.Value and so a NULL column. An empty string is
                    ' not Nothing, so it is stored as an empty string, and an equality search with
                    ' the same empty string still finds the row, while a NULL would never match an
                    ' equality search.
                    If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' A Nullable with no value becomes DBNull. One that has a value boxes to its
                    ' plain Guid when assigned to Value, so the parameter receives an ordinary
                    ' UniqueIdentifier.
                    If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    If strSpecifiedLength Is Nothing Then scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                    If strActualLength Is Nothing Then scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                    ' SqlDbType.DateTime covers only the SQL Server datetime range, which does not
                    ' reach back to DateTime.MinValue. An earlier value sent with HasValue True
                    ' fails when the command runs and comes back as the ApplicationException
                    ' below.
                    If Not dtProcessDate.HasValue Then scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                    If strDrillRigNo Is Nothing Then scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                    If strSpoil Is Nothing Then scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    If strPlugDepthBefore Is Nothing Then scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                    If strPlugDepthAfter Is Nothing Then scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                    If strComment Is Nothing Then scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment

                    ' The affected-row count is discarded. Any error SQL Server raises for the row
                    ' arrives here as an exception and is wrapped below.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close runs only when ExecuteNonQuery succeeds. On the failure path, the
                ' enclosing Using still disposes and so closes the connection before the Catch
                ' blocks run.
                scConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            ' A ThreadAbortException is rethrown untouched so that the next Catch does not wrap
            ' it. The runtime raises it again at the end of any Catch in any case, and wrapping it
            ' would hide its type from callers.
            Throw
        Catch ex As Exception
            ' Every other failure, whether a failed Open, a conversion problem or a SQL error,
            ' becomes an ApplicationException. Its message starts with the routine and table name
            ' and appends the original message, and the original stays in InnerException for
            ' callers that need the SqlException details.
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
        ' This line is reached only when no exception escaped, so a returned key names the row
        ' this call inserted.
        Return guidCleanOutBackfillID
    End Function

    ''' <summary>
    ''' Inserts a record to the CleanOutBackfill table.
    ''' </summary>
    ''' <param name="guidCleanOutBackfillID">An Unique Identifier guid value.</param>
    ''' <param name="strPileNumber">An Optional String parameter.</param>
    ''' <param name="guidLocationID">An Optional Nullable(Of Guid) parameter.</param>
    ''' <param name="strSpecifiedLength">An Optional String parameter.</param>
    ''' <param name="strActualLength">An Optional String parameter.</param>
    ''' <param name="dtProcessDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strDrillRigNo">An Optional String parameter.</param>
    ''' <param name="strSpoil">An Optional String parameter.</param>
    ''' <param name="strOperatorName">An Optional String parameter.</param>
    ''' <param name="dtCreatedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="dtModifiedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strPlugDepthBefore">An Optional String parameter.</param>
    ''' <param name="strPlugDepthAfter">An Optional String parameter.</param>
    ''' <param name="strComment">An Optional String parameter.</param>
    ''' <remarks>This Insert function will create a connection to the database.</remarks>

    Public Overloads Shared Sub Insert(ByVal guidCleanOutBackfillID As Guid, ByVal strPileNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, _
        ByVal dtProcessDate As Nullable(Of DateTime), ByVal strDrillRigNo As String, ByVal strSpoil As String, _
        ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), ByVal strPlugDepthBefore As String, _
        ByVal strPlugDepthAfter As String, ByVal strComment As String)
        ' Same statement as the generated-key overload. Here the key comes in from the caller, so
        ' keeping it unused in the table is the caller's job.
        Const strSql As String = "INSERT INTO [CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], " & _
            "[ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], " & _
            "[PlugDepthAfter], [Comment]) VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, " & _
            "@ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

        Try
            ' Connection handling matches the first overload: a new connection per call, opened
            ' here and disposed by Using on success and failure alike.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    '    'Add each parameter and Value
                    scCommand.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                    ' Strings and nullable values are mapped as in the first overload. Nothing or
                    ' a missing value gives NULL, and anything else, empty strings included, is
                    ' sent as it is.
                    If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    If strSpecifiedLength Is Nothing Then scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                    If strActualLength Is Nothing Then scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                    If Not dtProcessDate.HasValue Then scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                    If strDrillRigNo Is Nothing Then scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                    If strSpoil Is Nothing Then scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    If strPlugDepthBefore Is Nothing Then scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                    If strPlugDepthAfter Is Nothing Then scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                    If strComment Is Nothing Then scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment

                    ' Nothing is returned because the caller already holds the key. Failures still
                    ' throw, so a normal return means the row was written.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' All four overloads use the same Insert text in this message, so only the stack trace
            ' tells which overload failed.
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record to the CleanOutBackfill table.
    ''' </summary>
    ''' <param name="scConnection">An existing SqlConnection to use.</param>
    ''' <param name="strPileNumber">An Optional String parameter.</param>
    ''' <param name="guidLocationID">An Optional Nullable(Of Guid) parameter.</param>
    ''' <param name="strSpecifiedLength">An Optional String parameter.</param>
    ''' <param name="strActualLength">An Optional String parameter.</param>
    ''' <param name="dtProcessDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strDrillRigNo">An Optional String parameter.</param>
    ''' <param name="strSpoil">An Optional String parameter.</param>
    ''' <param name="strOperatorName">An Optional String parameter.</param>
    ''' <param name="dtCreatedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="dtModifiedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strPlugDepthBefore">An Optional String parameter.</param>
    ''' <param name="strPlugDepthAfter">An Optional String parameter.</param>
    ''' <param name="strComment">An Optional String parameter.</param>
    ''' <returns>Returns the guidCleanOutBackfillID of the inserted record.</returns>
    ''' <remarks>This Insert function will use the existing SqlConnection.</remarks>

    Public Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strPileNumber As String, _
        ByVal guidLocationID As Nullable(Of Guid), ByVal strSpecifiedLength As String, ByVal strActualLength As String, _
        ByVal dtProcessDate As Nullable(Of DateTime), ByVal strDrillRigNo As String, ByVal strSpoil As String, _
        ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), _
        ByVal strPlugDepthBefore As String, ByVal strPlugDepthAfter As String, ByVal strComment As String) As Guid
        Const strSql As String = "INSERT INTO [CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], " & _
            "[ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], " & _
            "[PlugDepthAfter], [Comment]) VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, " & _
            "@ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

        ' The key is generated here as in the first overload. The only difference is where the
        ' connection comes from.
        Dim guidCleanOutBackfillID As Guid = Guid.NewGuid

        Try
            ' The caller owns scConnection. It must already be open, since this code never opens
            ' it, and it stays open afterwards for further commands. The command is given no
            ' Transaction, and SqlClient refuses to run such a command on a connection that has a
            ' pending local SqlTransaction, so callers must not have one open on this connection.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                '    'Add each parameter and Value
                scCommand.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                If strSpecifiedLength Is Nothing Then scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                If strActualLength Is Nothing Then scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                If Not dtProcessDate.HasValue Then scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                If strDrillRigNo Is Nothing Then scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                If strSpoil Is Nothing Then scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                If strPlugDepthBefore Is Nothing Then scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                If strPlugDepthAfter Is Nothing Then scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                If strComment Is Nothing Then scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment

                ' A closed or broken connection shows up here as an InvalidOperationException or
                ' SqlException and is wrapped like any other failure.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
        ' As with the first overload, the key is returned only after the insert has succeeded.
        Return guidCleanOutBackfillID
    End Function

    ''' <summary>
    ''' Inserts a record to the CleanOutBackfill table.
    ''' </summary>
    ''' <param name="scConnection">An existing SqlConnection to use.</param>
    ''' <param name="guidCleanOutBackfillID">An Unique Identifier guid value.</param>
    ''' <param name="strPileNumber">An Optional String parameter.</param>
    ''' <param name="guidLocationID">An Optional Nullable(Of Guid) parameter.</param>
    ''' <param name="strSpecifiedLength">An Optional String parameter.</param>
    ''' <param name="strActualLength">An Optional String parameter.</param>
    ''' <param name="dtProcessDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strDrillRigNo">An Optional String parameter.</param>
    ''' <param name="strSpoil">An Optional String parameter.</param>
    ''' <param name="strOperatorName">An Optional String parameter.</param>
    ''' <param name="dtCreatedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="dtModifiedDate">An Optional Nullable(Of DateTime) parameter.</param>
    ''' <param name="strPlugDepthBefore">An Optional String parameter.</param>
    ''' <param name="strPlugDepthAfter">An Optional String parameter.</param>
    ''' <param name="strComment">An Optional String parameter.</param>
    ''' <remarks>This Insert function will use the existing SqlConnection.</remarks>

    Public Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidCleanOutBackfillID As Guid, _
        ByVal strPileNumber As String, ByVal guidLocationID As Nullable(Of Guid), _
        ByVal strSpecifiedLength As String, ByVal strActualLength As String, _
        ByVal dtProcessDate As Nullable(Of DateTime), ByVal strDrillRigNo As String, ByVal strSpoil As String, _
        ByVal strOperatorName As String, ByVal dtCreatedDate As Nullable(Of DateTime), _
        ByVal dtModifiedDate As Nullable(Of DateTime), ByVal strPlugDepthBefore As String, _
        ByVal strPlugDepthAfter As String, ByVal strComment As String)
        Const strSql As String = "INSERT INTO [CleanOutBackfill] ([CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], " & _
            "[ActualLength], [ProcessDate], [DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], " & _
            "[PlugDepthAfter], [Comment]) VALUES (@CleanOutBackfillID, @PileNumber, @LocationID, @SpecifiedLength, @ActualLength, " & _
            "@ProcessDate, @DrillRigNo, @Spoil, @OperatorName, @CreatedDate, @ModifiedDate, @PlugDepthBefore, @PlugDepthAfter, @Comment)"

        Try
            ' This overload takes both the key and an open connection from the caller. It neither
            ' creates a key nor opens or closes anything; it only builds and runs the command.
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                '    'Add each parameter and Value
                scCommand.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                If Not guidLocationID.HasValue Then scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                If strSpecifiedLength Is Nothing Then scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@SpecifiedLength", SqlDbType.NVarChar).Value = strSpecifiedLength
                If strActualLength Is Nothing Then scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ActualLength", SqlDbType.NVarChar).Value = strActualLength
                If Not dtProcessDate.HasValue Then scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ProcessDate", SqlDbType.DateTime).Value = dtProcessDate
                If strDrillRigNo Is Nothing Then scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@DrillRigNo", SqlDbType.NVarChar).Value = strDrillRigNo
                If strSpoil Is Nothing Then scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                If strOperatorName Is Nothing Then scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                If Not dtCreatedDate.HasValue Then scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                If Not dtModifiedDate.HasValue Then scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                If strPlugDepthBefore Is Nothing Then scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PlugDepthBefore", SqlDbType.NVarChar).Value = strPlugDepthBefore
                If strPlugDepthAfter Is Nothing Then scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@PlugDepthAfter", SqlDbType.NVarChar).Value = strPlugDepthAfter
                If strComment Is Nothing Then scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value Else _
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment

                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Insert: Error inserting record to table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the record with this CleanOutBackfillID from the CleanOutBackfill table.
    ''' </summary>
    ''' <param name="guidCleanOutBackfillID">The key of the record to delete.</param>
    ''' <remarks>This Delete function will create a connection to the database.</remarks>

    Public Shared Sub Delete(ByVal guidCleanOutBackfillID As Guid)
        ' Deletes by key only. A key that matches no row removes nothing and raises no error,
        ' because the affected-row count is not checked.
        Const strSql As String = "DELETE FROM [CleanOutBackfill] WHERE [CleanOutBackfillID] = @CleanOutBackfillID"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    scCommand.Parameters.Add("@CleanOutBackfillID", SqlDbType.UniqueIdentifier).Value = guidCleanOutBackfillID
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close runs on the success path only. The Using block releases the connection
                ' when the DELETE throws.
                scConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.Delete: Error deleting data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves Records from the "CleanOutBackfill" table
    ''' </summary>
    ''' <param name="aspParams">Search parameters, each named "@" + column. Leave blank to return all records.</param>
    ''' <returns>Table of records in Data Table</returns>
    ''' <remarks>This GetDataTable function will create a connection to the database.</remarks>

    Public Overloads Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtCleanOutBackfill
        ' Collects one "column = parameter" condition per search parameter. The conditions are
        ' joined with AND further down.
        Dim aryWhere As New List(Of String)
        ' strSql is a variable rather than a Const because the WHERE clause is appended at run
        ' time.
        Dim strSql As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], " & _
            "[DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] " & _
            "FROM [CleanOutBackfill]"

        Try
            ' Called with no arguments, the ParamArray is an empty array, so the loop does
            ' nothing, no WHERE is added and every row of the table is returned.
            For Each spParam As SqlParameter In aspParams
                ' The check runs inside the Try, so a missing '@' reaches the caller as
                ' GetDataTable's ApplicationException wrapping this one. It happens before any
                ' connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed from both ends, so the
                ' name must match a real column or SQL Server rejects the statement. Each
                ' condition is plain equality: a parameter whose value is DBNull produces "=
                ' NULL", which under SQL Server's default ANSI_NULLS setting matches no row
                ' instead of finding NULLs.
                aryWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example: parameters named @PileNumber and @LocationID give "... FROM
            ' [CleanOutBackfill] WHERE [PileNumber] = @PileNumber AND [LocationID] = @LocationID".
            ' Passing the same name twice repeats both the condition and the parameter
            ' declaration, and SQL Server rejects a duplicate parameter.
            If aryWhere.Count > 0 Then strSql &= " WHERE " & Join(aryWhere.ToArray, " AND ")

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' AddRange attaches the caller's own SqlParameter objects to this command's
                    ' collection. A SqlParameter can belong to only one collection, so objects
                    ' used in one call cannot be passed again; create new parameters for each
                    ' call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daCleanOutBackfill As New SqlDataAdapter(scCommand)
                        Dim dt As New clsDtCleanOutBackfill
                        ' Fill matches result columns to the typed table's columns by name, so the
                        ' select list above and clsDtCleanOutBackfill need to agree.
                        daCleanOutBackfill.Fill(dt)
                        ' Returning inside the Using blocks still disposes the adapter, command
                        ' and connection. The filled table holds its rows and does not need the
                        ' connection afterwards.
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetDataTable: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the clean-out records of a pile, newest first, so row 0 is the latest one.
    ''' </summary>
    ''' <param name="strPileNumber">The pile number.</param>
    ''' <returns>A data table, empty when the pile has no clean-out record.</returns>

    Friend Shared Function GetLatestCleanOutRecord(ByVal strPileNumber As String) As DataTable
        ' The query returns all of the pile's rows, not just one; callers take row 0 as the
        ' latest. ProcessDate decides the order and CreatedDate breaks ties. SQL Server sorts NULL
        ' lowest, so with DESC the rows that have no ProcessDate come after every dated row.
        ' Example: rows processed on day 5 (created 09:00), day 5 (created 11:00) and day 3 come
        ' back in the order day 5 at 11:00, day 5 at 09:00, day 3.
        Const strSql As String = "SELECT [CleanOutBackfillID], [PileNumber], [LocationID], [SpecifiedLength], [ActualLength], [ProcessDate], " & _
            "[DrillRigNo], [Spoil], [OperatorName], [CreatedDate], [ModifiedDate], [PlugDepthBefore], [PlugDepthAfter], [Comment] " & _
            "FROM [CleanOutBackfill] WHERE [PileNumber] = @PileNumber ORDER BY [ProcessDate] DESC, [CreatedDate] DESC"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' A Nothing pile number is sent as NULL, and "[PileNumber] = NULL" matches no
                    ' row. The result is then an empty table, not the records that lack a pile
                    ' number.
                    If strPileNumber Is Nothing Then scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else _
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    Using daCleanOutBackfill As New SqlDataAdapter(scCommand)
                        ' This is a plain DataTable named CleanOutBackfill, not
                        ' clsDtCleanOutBackfill. Fill creates its columns from the select list.
                        Dim dt As New DataTable("CleanOutBackfill")
                        daCleanOutBackfill.Fill(dt)
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetLatestCleanOutRecord: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Clean-outs processed between the two dates (both included) with the pile diameter from the
    ''' schedule and the cleaned-out length, plug depth after minus plug depth before, as a decimal.
    ''' Records without both plug depths have no length to report and are left out.
    ''' </summary>

    Friend Shared Function GetPileCleanOutInvoiceReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable
        ' The length is computed in SQL: NULLIF turns an empty depth into NULL, each depth is cast
        ' to DECIMAL(18,3), and the difference is cast again. Example: a before depth of '2.5' and
        ' an after depth of '10.25' give 10.250 - 2.500 = 7.750. An after depth smaller than the
        ' before depth gives a negative length. A depth with more than three decimals is rounded
        ' by the cast. Text that is not numeric makes the conversion fail, and the whole query
        ' errors. The WHERE drops NULL and empty depths, and because SQL Server ignores trailing
        ' spaces when comparing, all-space depths too.
        Const strSql As String = "SELECT cob.[PileNumber], cob.[ProcessDate], ps.[PileDiameter], " & _
            "CAST(CAST(NULLIF(cob.[PlugDepthAfter], '') AS DECIMAL(18,3)) - CAST(NULLIF(cob.[PlugDepthBefore], '') AS DECIMAL(18,3)) AS DECIMAL(18,3)) AS [CleanedOutLength] " & _
            "FROM [CleanOutBackfill] AS cob INNER JOIN [PileSchedule] AS ps ON cob.[PileNumber] = ps.[PileNumber] " & _
            "WHERE cob.[ProcessDate] BETWEEN @StartDate AND @EndDate AND ISNULL(cob.[PlugDepthBefore], '') <> '' AND ISNULL(cob.[PlugDepthAfter], '') <> ''"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' BETWEEN includes both ends, and both are full DateTime values that carry a
                    ' time of day. An endDate at midnight therefore leaves out records processed
                    ' later that day; pass a time at the end of the day to cover the whole day.
                    scCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = startDate
                    scCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = endDate
                    Using daCleanOutBackfill As New SqlDataAdapter(scCommand)
                        Dim dt As New DataTable("CleanOutBackfill")
                        ' The result has one row per clean-out and matching PileSchedule row. The
                        ' INNER JOIN drops clean-outs whose pile number has no PileSchedule row
                        ' and repeats a clean-out for each extra matching schedule row. There is
                        ' no ORDER BY, so the row order is not defined.
                        daCleanOutBackfill.Fill(dt)
                        Return dt
                    End Using
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.GetPileCleanOutInvoiceReport: Error retrieving data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Where a pile number has more than one clean-out record (the same pile entered on two
    ''' sites before a sync), keeps the latest processed one and deletes the others.
    ''' </summary>

    Friend Shared Sub RemoveDuplicatePileNumberRecords()
        ' ROW_NUMBER restarts at 1 for each PileNumber and counts in the same order that
        ' GetLatestCleanOutRecord sorts, so the survivor is the row that method returns first.
        ' Example: a pile with three records numbers them 1, 2 and 3, and rows 2 and 3 are
        ' deleted. Rows with a NULL PileNumber are excluded from the numbering and never deleted.
        ' When two rows tie on both ProcessDate and CreatedDate, which one gets number 1 is not
        ' determined.
        Const strSql As String = "DELETE FROM [CleanOutBackfill] WHERE [CleanOutBackfillID] IN (" & _
            "SELECT d.[CleanOutBackfillID] FROM (SELECT [CleanOutBackfillID], ROW_NUMBER() OVER (PARTITION BY [PileNumber] " & _
            "ORDER BY [ProcessDate] DESC, [CreatedDate] DESC) AS [RowNo] FROM [CleanOutBackfill] WHERE [PileNumber] IS NOT NULL) AS d " & _
            "WHERE d.[RowNo] > 1)"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                    ' This is a single DELETE statement, so SQL Server applies it to all piles at
                    ' once or not at all. The deleted-row count is discarded, and running it again
                    ' when no duplicates remain deletes nothing.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBCleanOutBackfill.RemoveDuplicatePileNumberRecords: Error deleting data from table ""CleanOutBackfill"": " & ex.Message, ex)
        End Try
    End Sub

End Class

' Writes and reads rows of the PreDrilling table through parameterised SQL over SqlClient. The six
' Insert overloads vary in two ways. The first is who owns the connection: a new one built from
' g_strConnectionString, an open connection the caller passes in, or that connection plus a
' transaction. The second is who supplies the row key: a fresh Guid returned to the caller, or one
' passed in. Every Insert turns a Nothing string or an empty Nullable into DBNull and then runs
' one ExecuteNonQuery. The report and cleanup methods open their own connection for each call.
' Every method lets ThreadAbortException pass and wraps any other failure in an
' ApplicationException that names the method and keeps the original error as InnerException.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPreDrilling

#Region "Insert"

    ''' <summary>
    ''' Inserts one row on a connection this method creates, opens and disposes itself, and returns
    ''' the key it generated. The key is returned only after the insert succeeds; on any failure the
    ''' method throws instead, so a returned Guid always refers to a written row.
    ''' </summary>
    Public Shared Function Insert(ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        Dim strCommandText As String
        Dim guidNewID As System.Guid

        ' The outer Try covers building the SQL, opening the connection and executing, so a
        ' failure in Open is wrapped like a failure in the insert.
        Try
            ' The column list and the VALUES list must stay in the same order, and each @name must
            ' match one Parameters.Add below. Adding a column means editing both lists here and in
            ' the other five overloads, and adding a parameter to each.
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' The key is made on the client, so no second query is needed to learn the new row's
            ' ID. The same value is written as PreDrillingID and returned.
            guidNewID = System.Guid.NewGuid()

            ' Initialize the connection and commands
            Dim cnInsertConnection As New SqlConnection(g_strConnectionString)
            ' This Finally disposes the connection even when Open or the insert throws, so a
            ' failed call does not leave the connection open.
            Try
                Dim cmdInsertCommand As SqlCommand

                ' Open the connection
                cnInsertConnection.Open()

                ' Insert operation
                cmdInsertCommand = New SqlCommand(strCommandText, cnInsertConnection)
                ' The inner Try ensures the command is disposed before control leaves for the
                ' connection's Finally, whether the insert succeeds or fails.
                Try
                    ' Parameters are matched by name, so the order of the Add calls need not
                    ' follow the order in the SQL text.
                    cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidNewID
                    ' An empty Nullable is sent as DBNull.Value, which SqlClient writes as SQL
                    ' NULL. When it has a value, boxing the Nullable into Value stores the plain
                    ' Guid.
                    If Not guidLocationID.HasValue Then
                        cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' Only Nothing becomes NULL. An empty string is stored as an empty string, and
                    ' the same rule holds for each text field below.
                    If strPileNumber Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strRigNo Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                    End If
                    ' The depths, the auger diameter and the spoil are written exactly as the
                    ' caller gives them. Nothing here parses them, checks that they are numbers or
                    ' trims them.
                    If strTargetDepth Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If
                    If strActualDepth Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                    End If
                    If strAugerDiameter Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                    End If
                    If strSpoil Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    End If
                    ' The method never stamps CreatedDate or ModifiedDate itself. A caller that
                    ' passes Nothing gets a NULL column, and that row then sorts last in
                    ' GetLatestPreDrill.
                    If Not dtCreatedDate.HasValue Then
                        cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' Zone is assigned directly, without the Nothing-to-DBNull branch the other
                    ' strings go through. IsActive is a Boolean and so always has a value, stored
                    ' as bit 1 or 0.
                    cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' Execute the command
                    cmdInsertCommand.ExecuteNonQuery()
                Finally
                    ' The command is disposed before the connection is closed, so the inner
                    ' resource goes first.
                    If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
                End Try
                ' Close the connection
                cnInsertConnection.Close()
            Finally
                ' Dispose runs on both the success path, after Close, and the failure path, where
                ' Close was skipped.
                If Not cnInsertConnection Is Nothing Then cnInsertConnection.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrowing keeps a thread abort from being wrapped as an ordinary insert error. This
            ' Catch must stay above the general one, because ThreadAbortException is itself an
            ' Exception and the first matching Catch wins.
            Throw
        Catch ex As System.Exception
            ' The message names the method and the table, and the original error, such as a
            ' SqlException, stays reachable as InnerException for callers that catch
            ' ApplicationException.
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

        ' Reached only when ExecuteNonQuery returned without throwing.
        Return guidNewID

    End Function

    ''' <summary>
    ''' Works like the first overload, but the caller supplies PreDrillingID and nothing is
    ''' returned. The Guid is written as given, and any database error caused by that key reaches
    ''' the caller wrapped in ApplicationException.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommandText As String

        Try
            ' The statement text is identical in all six overloads; only how the connection is
            ' obtained and where the key comes from differ.
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' Initialize the connection and commands
            Dim cnInsertConnection As New SqlConnection(g_strConnectionString)
            ' Owns the connection as the first overload does: it is disposed here whether or not
            ' the insert succeeds.
            Try
                Dim cmdInsertCommand As SqlCommand

                ' Open the connection
                cnInsertConnection.Open()

                ' Insert operation
                cmdInsertCommand = New SqlCommand(strCommandText, cnInsertConnection)
                Try

                    ' The caller's key is used unchanged; nothing checks that it has not been used
                    ' before.
                    cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                    ' From here on the null mapping matches the first overload: an empty Nullable
                    ' or a Nothing string becomes DBNull.
                    If Not guidLocationID.HasValue Then
                        cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    If strPileNumber Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    If strRigNo Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                    End If
                    If strTargetDepth Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If
                    If strActualDepth Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                    End If
                    If strAugerDiameter Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                    End If
                    If strSpoil Is Nothing Then
                        cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                    End If
                    If Not dtCreatedDate.HasValue Then
                        cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' Zone again goes in as passed, with no DBNull substitution.
                    cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' Execute the command
                    cmdInsertCommand.ExecuteNonQuery()
                Finally
                    If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
                End Try
                ' Close the connection
                cnInsertConnection.Close()
            Finally
                If Not cnInsertConnection Is Nothing Then cnInsertConnection.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, as in every method here.
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts on a connection the caller owns and returns the new key. The connection must already
    ''' be open, because this method never opens, closes or disposes it, and it stays usable
    ''' afterwards. If a local transaction is pending on that connection, SqlClient rejects a
    ''' command that is not enlisted in it, so use the transaction overloads in that case.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        Dim strCommandText As String
        Dim guidNewID As System.Guid

        Try
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' The key is generated before the command is built, the same way as in the first
            ' overload.
            guidNewID = System.Guid.NewGuid()

            ' Initialize the commands
            Dim cmdInsertCommand As SqlCommand

            ' Insert operation
            cmdInsertCommand = New SqlCommand(strCommandText, scConnection)
            ' Only the command is created here, so the Finally disposes only the command and
            ' leaves scConnection to the caller.
            Try
                cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidNewID
                If Not guidLocationID.HasValue Then
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strRigNo Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If
                If strTargetDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strActualDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If
                If strAugerDiameter Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If
                If strSpoil Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If
                If Not dtCreatedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' Zone goes in exactly as passed, as in the other overloads.
                cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the command
                cmdInsertCommand.ExecuteNonQuery()
            Finally
                ' Disposing the command does not close or dispose scConnection.
                If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Errors from a closed or broken caller connection are raised by ExecuteNonQuery and
            ' are wrapped here too.
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

        ' Returned only after the row was written on the caller's connection.
        Return guidNewID

    End Function

    ''' <summary>
    ''' Inserts on the caller's open connection under a key the caller chooses. The connection is
    ''' neither opened nor closed here, and nothing is returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommandText As String

        Try
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' Initialize the commands
            Dim cmdInsertCommand As SqlCommand

            ' Insert operation
            cmdInsertCommand = New SqlCommand(strCommandText, scConnection)
            Try

                ' The supplied key is written as given, with no check that it is new.
                cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                If Not guidLocationID.HasValue Then
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strRigNo Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If
                If strTargetDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strActualDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If
                If strAugerDiameter Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If
                If strSpoil Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If
                If Not dtCreatedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the command
                cmdInsertCommand.ExecuteNonQuery()
            Finally
                ' Only the command is released; the caller's connection stays open.
                If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is.
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction and returns the generated key. The row becomes
    ''' permanent only when the caller commits stTransaction; after a rollback the returned Guid
    ''' refers to no row. stTransaction must belong to scConnection, and SqlClient refuses to run
    ''' the command otherwise.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean) As System.Guid

        Dim strCommandText As String
        Dim guidNewID As System.Guid

        Try
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' The Guid exists before the insert runs, so a caller can store it in related rows
            ' within the same transaction before committing.
            guidNewID = System.Guid.NewGuid()

            ' Initialize the commands
            Dim cmdInsertCommand As SqlCommand

            ' Insert operation
            cmdInsertCommand = New SqlCommand(strCommandText, scConnection, stTransaction)
            ' The insert is enlisted in stTransaction because the transaction was passed to the
            ' SqlCommand constructor just above.
            Try
                cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidNewID
                If Not guidLocationID.HasValue Then
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strRigNo Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If
                If strTargetDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strActualDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If
                If strAugerDiameter Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If
                If strSpoil Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If
                If Not dtCreatedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' Zone goes in unmodified here as well.
                cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the command
                cmdInsertCommand.ExecuteNonQuery()
            Finally
                ' The command is disposed, but neither the connection nor the transaction is
                ' touched.
                If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Nothing here rolls back; after the wrapped error the transaction is still the
            ' caller's to commit or roll back.
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

        ' The returned key is valid only once the caller commits.
        Return guidNewID

    End Function

    ''' <summary>
    ''' Inserts under the caller's transaction with a key the caller supplies. Commit, rollback and
    ''' connection lifetime all stay with the caller.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPreDrillingID As System.Guid, ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, ByVal strRigNo As String, ByVal strTargetDepth As String, ByVal strActualDepth As String, ByVal strAugerDiameter As String, ByVal strSpoil As String, ByVal dtCreatedDate As System.Nullable(Of System.DateTime), ByVal dtModifiedDate As System.Nullable(Of System.DateTime), ByVal strZone As String, ByVal blnIsActive As Boolean)

        Dim strCommandText As String

        Try
            strCommandText = "INSERT INTO [PreDrilling] ([PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive]) " & _
                             "VALUES (@PreDrillingID, @LocationID, @PileNumber, @RigNo, @TargetDepth, @ActualDepth, @AugerDiameter, @Spoil, @CreatedDate, @ModifiedDate, @Zone, @IsActive)"

            ' Initialize the commands
            Dim cmdInsertCommand As SqlCommand

            ' Insert operation
            cmdInsertCommand = New SqlCommand(strCommandText, scConnection, stTransaction)
            Try

                ' The caller's key is used unchanged, and the row becomes visible to other
                ' connections only after commit, depending on their isolation level.
                cmdInsertCommand.Parameters.Add("@PreDrillingID", SqlDbType.UniqueIdentifier).Value = guidPreDrillingID
                If Not guidLocationID.HasValue Then
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPileNumber Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strRigNo Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@RigNo", SqlDbType.NVarChar).Value = strRigNo
                End If
                If strTargetDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strActualDepth Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ActualDepth", SqlDbType.NVarChar).Value = strActualDepth
                End If
                If strAugerDiameter Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@AugerDiameter", SqlDbType.NVarChar).Value = strAugerDiameter
                End If
                If strSpoil Is Nothing Then
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@Spoil", SqlDbType.NVarChar).Value = strSpoil
                End If
                If Not dtCreatedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If Not dtModifiedDate.HasValue Then
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmdInsertCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                cmdInsertCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                cmdInsertCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the command
                cmdInsertCommand.ExecuteNonQuery()
            Finally
                ' The command is disposed, and the connection and transaction are left as they
                ' were.
                If Not cmdInsertCommand Is Nothing Then cmdInsertCommand.Dispose()
            End Try
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The transaction is not rolled back here; the caller decides what to do after
            ' catching this.
            Throw New System.ApplicationException("clsDBPreDrilling.Insert: Error inserting record to table ""PreDrilling"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Reports"

    ''' <summary>
    ''' Returns the active pre-drill records of a pile, newest first, so row 0 is the latest one.
    ''' </summary>
    Friend Shared Function GetLatestPreDrill(ByVal strPileNumber As String) As DataTable

        ' When no row matches, the table comes back with no rows, so a caller must check
        ' Rows.Count before reading row 0.
        Dim strCommandText As String
        Dim dtPreDrilling As New DataTable("PreDrilling")

        Try
            ' Rows are matched on pile number alone, not on Zone, so rows with the same pile
            ' number in different zones come back together. IsActive = 1 hides deactivated rows. A
            ' row with a NULL CreatedDate sorts after every dated row, because SQL Server treats
            ' NULL as the lowest value in a descending sort.
            strCommandText = "SELECT [PreDrillingID], [LocationID], [PileNumber], [RigNo], [TargetDepth], [ActualDepth], [AugerDiameter], [Spoil], [CreatedDate], [ModifiedDate], [Zone], [IsActive] " & _
                             "FROM [PreDrilling] WHERE [PileNumber] = @PileNumber AND [IsActive] = 1 ORDER BY [CreatedDate] DESC"

            ' The Using block closes and disposes the connection even if Fill throws; the explicit
            ' Close below only runs on success.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdSelectCommand As New SqlCommand(strCommandText, cnConnection)
                    ' A pile number that differs only in spaces or punctuation does not match.
                    cmdSelectCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    Using daAdapter As New SqlDataAdapter(cmdSelectCommand)
                        ' Fill runs the query on the connection that is already open and leaves it
                        ' open, because a data adapter closes only connections it opened itself.
                        daAdapter.Fill(dtPreDrilling)
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The failure message names this method; the original error stays as InnerException.
            Throw New System.ApplicationException("clsDBPreDrilling.GetLatestPreDrill: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try

        Return dtPreDrilling

    End Function

    ''' <summary>
    ''' Returns the active pre-drills created between the two dates (both included), with the pile
    ''' diameter from the schedule, for the invoice report.
    ''' </summary>
    Friend Shared Function GetPilePredrilledInvoiceReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable

        Dim strCommandText As String
        Dim dtPreDrilling As New DataTable("PreDrilling")

        Try
            ' The INNER JOIN drops pre-drills whose pile number has no PileSchedule row. A pile
            ' listed more than once in PileSchedule gives one result row per schedule entry, so
            ' the same pre-drill can appear twice. There is no ORDER BY, so the rows come back in
            ' whatever order the server produces.
            strCommandText = "SELECT pd.[PileNumber], pd.[ActualDepth], pd.[CreatedDate], ps.[PileDiameter] FROM [PreDrilling] AS pd " & _
                             "INNER JOIN [PileSchedule] AS ps ON pd.[PileNumber] = ps.[PileNumber] " & _
                             "WHERE pd.[IsActive] = 1 AND pd.[CreatedDate] BETWEEN @StartDate AND @EndDate"

            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdSelectCommand As New SqlCommand(strCommandText, cnConnection)
                    ' BETWEEN includes both bounds, down to the time of day. If endDate is a day
                    ' at 00:00, a pre-drill created at 09:00 that same day falls outside the
                    ' range. Date.MinValue is below the range of SQL DateTime, so passing it fails
                    ' when the command runs.
                    cmdSelectCommand.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = startDate
                    cmdSelectCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = endDate
                    Using daAdapter As New SqlDataAdapter(cmdSelectCommand)
                        ' The table holds only the four selected columns: PileNumber, ActualDepth,
                        ' CreatedDate and PileDiameter.
                        daAdapter.Fill(dtPreDrilling)
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Any failure is wrapped with this method's name, including a conversion error on the
            ' date parameters.
            Throw New System.ApplicationException("clsDBPreDrilling.GetPilePredrilledInvoiceReport: Error retrieving data from table ""PreDrilling"": " & ex.Message, ex)
        End Try

        Return dtPreDrilling

    End Function

    ''' <summary>
    ''' Where a pile number has more than one pre-drill record (the same pile entered on two sites
    ''' before a sync), keeps the latest active one and deletes the others.
    ''' </summary>
    Friend Shared Sub RemoveDuplicatePilePreDrillRecords()

        Dim strCommandText As String

        Try
            ' Rows are grouped by Zone and PileNumber together, so the same pile number in two
            ' zones counts as two piles. Rows with a NULL pile number are never deleted, and rows
            ' with a NULL Zone but the same pile number form one group. Within a group, IsActive
            ' DESC ranks any active row above any inactive one, then the newest CreatedDate wins.
            ' Row 1 survives and every other row is deleted. If two rows tie on both keys, the one
            ' that survives is not determined.
            strCommandText = "DELETE FROM [PreDrilling] WHERE [PreDrillingID] IN (" & _
                             "SELECT d.[PreDrillingID] FROM (SELECT [PreDrillingID], ROW_NUMBER() OVER (PARTITION BY [Zone], [PileNumber] " & _
                             "ORDER BY [IsActive] DESC, [CreatedDate] DESC) AS [RowNo] FROM [PreDrilling] WHERE [PileNumber] IS NOT NULL) AS d " & _
                             "WHERE d.[RowNo] > 1)"

            ' Opens its own connection, so this delete is not part of any caller's transaction.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdDeleteCommand As New SqlCommand(strCommandText, cnConnection)
                    ' Example: one zone holds an inactive row from yesterday and active rows from
                    ' two and five days ago. The active row from two days ago is ranked 1 and
                    ' kept; the other two are deleted, even though the inactive one is newer. The
                    ' number of deleted rows is discarded.
                    cmdDeleteCommand.ExecuteNonQuery()
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The DELETE is a single statement, so on error it has either completed or removed
            ' nothing. The error is then wrapped with this method's name.
            Throw New System.ApplicationException("clsDBPreDrilling.RemoveDuplicatePilePreDrillRecords: Error deleting data from table ""PreDrilling"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

End Class

' Writes rows of the PileReStrike table using parameterized SQL. There is one Insert and six
' Update overloads. The Update overloads come in three connection modes: one opens its own
' connection from mdlDeclaration.g_strConnectionString, one uses a connection the caller has
' already opened, and one uses that connection plus a transaction. Each mode has a full form that
' overwrites every column and a sparse form whose SET list is built from the names of the
' SqlParameters passed in. Any exception other than a thread abort is rethrown as an
' ApplicationException whose message names the method, with the original kept as InnerException.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileReStrike

    ''' <summary>
    ''' Adds one row inside the caller's transaction. The caller owns scConnection and
    ''' stTransaction: it must open the connection beforehand and commit or roll back afterwards,
    ''' and this method does neither. The caller also supplies guidPileReStrikeID; nothing here
    ''' generates an id.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidPileReStrikeID As Guid, _
                            ByVal strPileNumber As String, _
                            ByVal guidLocationID As System.Nullable(Of Guid), _
                            ByVal strRigPlantNumber As String, _
                            ByVal strHammerDrop As String, _
                            ByVal strTotalDropCount As String, _
                            ByVal strReStrikeMovement As String, _
                            ByVal strOperatorName As String, _
                            ByVal dtOperationDate As System.Nullable(Of Date), _
                            ByVal dtCreatedDate As System.Nullable(Of Date), _
                            ByVal dtModifiedDate As System.Nullable(Of Date), _
                            ByVal strZone As String, _
                            ByVal blnIsActive As Boolean)

        Dim strSQL As String

        Try

            ' Names the 13 columns and 13 matching @ placeholders. Each placeholder must get a
            ' parameter of the same name below, or the server rejects the statement for an
            ' undeclared variable. The two lists are bound by name, so renaming a column means
            ' changing its entry in both lists and its Parameters.Add call.
            strSQL = "INSERT INTO [PileReStrike] (" & _
                     "[PileReStrikeID], " & _
                     "[PileNumber], " & _
                     "[LocationID], " & _
                     "[RigPlantNumber], " & _
                     "[HammerDrop], " & _
                     "[TotalDropCount], " & _
                     "[ReStrikeMovement], " & _
                     "[OperatorName], " & _
                     "[OperationDate], " & _
                     "[CreatedDate], " & _
                     "[ModifiedDate], " & _
                     "[Zone], " & _
                     "[IsActive]" & _
                     ") VALUES (" & _
                     "@PileReStrikeID, " & _
                     "@PileNumber, " & _
                     "@LocationID, " & _
                     "@RigPlantNumber, " & _
                     "@HammerDrop, " & _
                     "@TotalDropCount, " & _
                     "@ReStrikeMovement, " & _
                     "@OperatorName, " & _
                     "@OperationDate, " & _
                     "@CreatedDate, " & _
                     "@ModifiedDate, " & _
                     "@Zone, " & _
                     "@IsActive" & _
                     ")"

            ' Passing stTransaction enlists the command in the caller's transaction. Disposing the
            ' command at End Using leaves the connection and transaction open for the caller's
            ' next step.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The id has no null branch because Guid is a value type and is always present.
                scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                ' A Nothing string becomes DBNull.Value, which stores SQL NULL. An empty string ""
                ' is not Nothing, so it is stored as an empty value rather than NULL. No Size is
                ' set on NVarChar parameters, so ADO.NET infers each one's length from the value
                ' it is given.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' For Nullable(Of Guid), HasValue = False is mapped to DBNull. Otherwise the boxed
                ' nullable is assigned, which SqlClient receives as the plain Guid.
                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If

                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If

                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If

                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = strReStrikeMovement
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                ' SqlDbType.DateTime only covers years 1753 through 9999. A Date outside that
                ' range, such as Date.MinValue (year 1), fails when the command runs and comes
                ' back wrapped by the Catch below.
                If dtOperationDate.HasValue = False Then
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = dtOperationDate
                End If

                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Unlike the other strings, strZone is assigned without the Nothing-to-DBNull
                ' mapping and goes in exactly as the caller passed it.
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                ' SqlDbType.Bit stores True as 1 and False as 0.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive


                ' The affected-row count is discarded. Success means only that no exception was
                ' raised.
                scCommand.ExecuteNonQuery()

            End Using ' scCommand

        Catch thrAbort As System.Threading.ThreadAbortException

            ' The abort is rethrown unchanged so it propagates as itself instead of being wrapped
            ' by the general Catch below.
            Throw

        Catch excError As Exception

            ' A failure is reported with the method name, the table and the inner message, and
            ' excError is kept as InnerException for the stack trace. For example, a server error
            ' "X" surfaces as "clsDBPileReStrike.Insert: Error inserting record to table
            ' "PileReStrike": X".
            Throw New ApplicationException("clsDBPileReStrike.Insert: " & _
                                            "Error inserting record to table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Overwrites every data column of the row with id guidPileReStrikeID on a connection of its
    ''' own, so the change commits on its own and takes part in no caller transaction. The null
    ''' handling matches Insert: Nothing strings and empty Nullables become SQL NULL, while strZone
    ''' is passed as given.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPileReStrikeID As Guid, _
                            ByVal strPileNumber As String, _
                            ByVal guidLocationID As System.Nullable(Of Guid), _
                            ByVal strRigPlantNumber As String, _
                            ByVal strHammerDrop As String, _
                            ByVal strTotalDropCount As String, _
                            ByVal strReStrikeMovement As String, _
                            ByVal strOperatorName As String, _
                            ByVal dtOperationDate As System.Nullable(Of Date), _
                            ByVal dtCreatedDate As System.Nullable(Of Date), _
                            ByVal dtModifiedDate As System.Nullable(Of Date), _
                            ByVal strZone As String, _
                            ByVal blnIsActive As Boolean)

        Dim strSQL As String

        Try

            ' Every column except the key is reassigned, CreatedDate included. Passing Nothing for
            ' dtCreatedDate therefore clears a stored creation date rather than keeping it.
            ' Callers that want to preserve a value must read it and pass it back in.
            strSQL = "UPDATE [PileReStrike] SET " & _
                     "[PileNumber] = @PileNumber, " & _
                     "[LocationID] = @LocationID, " & _
                     "[RigPlantNumber] = @RigPlantNumber, " & _
                     "[HammerDrop] = @HammerDrop, " & _
                     "[TotalDropCount] = @TotalDropCount, " & _
                     "[ReStrikeMovement] = @ReStrikeMovement, " & _
                     "[OperatorName] = @OperatorName, " & _
                     "[OperationDate] = @OperationDate, " & _
                     "[CreatedDate] = @CreatedDate, " & _
                     "[ModifiedDate] = @ModifiedDate, " & _
                     "[Zone] = @Zone, " & _
                     "[IsActive] = @IsActive " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            ' A new connection is built from the shared connection string on each call. It is
            ' opened here because ExecuteNonQuery needs an open connection.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                    If strPileNumber Is Nothing Then
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If guidLocationID.HasValue = False Then
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    If strRigPlantNumber Is Nothing Then
                        scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                    End If

                    If strHammerDrop Is Nothing Then
                        scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                    End If

                    If strTotalDropCount Is Nothing Then
                        scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                    End If

                    If strReStrikeMovement Is Nothing Then
                        scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = strReStrikeMovement
                    End If

                    If strOperatorName Is Nothing Then
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    If dtOperationDate.HasValue = False Then
                        scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = dtOperationDate
                    End If

                    If dtCreatedDate.HasValue = False Then
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If dtModifiedDate.HasValue = False Then
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                    scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' If no row has this id, the UPDATE affects zero rows and no error is raised,
                    ' since the count is not checked.
                    scCommand.ExecuteNonQuery()

                End Using ' scCommand

                ' The Dispose at End Using would also close the connection. That Dispose still
                ' runs when ExecuteNonQuery throws, so the connection is released on the error
                ' path as well.
                scConnection.Close()

            End Using ' scConnection

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            ' The message uses the same prefix in all six Update overloads, so it does not show
            ' which overload failed. The InnerException stack trace does.
            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Sparse update on its own connection: only the columns named by aspParams change. Each
    ''' parameter name, minus its leading @, is taken as the column name. The caller sets each
    ''' parameter's type and value, including DBNull.Value for NULL.
    ''' </summary>
    Public Shared Sub Update(ByVal guidPileReStrikeID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        ' Collects one "[Column] = @Column" fragment per parameter, in the order the parameters
        ' were passed.
        Dim astrFieldUpdates As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' The check throws inside the Try, so the general Catch rewraps it. A parameter
                ' named "Zone" therefore surfaces as "clsDBPileReStrike.Update: Error updating
                ' record in table "PileReStrike": Parameter name missing leading '@'. Parameter:
                ' Zone", and nothing is sent to the server.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' For example, a parameter named "@HammerDrop" becomes "[HammerDrop] =
                    ' @HammerDrop". A name that matches no column is only rejected by the server
                    ' when the command runs.
                    astrFieldUpdates.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With two parameters, @Zone and @IsActive, the statement is "UPDATE [PileReStrike]
            ' SET [Zone] = @Zone, [IsActive] = @IsActive WHERE [PileReStrikeID] =
            ' @PileReStrikeID". With none, the SET list is empty, the server rejects the
            ' statement, and the failure arrives wrapped as an ApplicationException.
            strSQL = "UPDATE [PileReStrike] SET " & _
                     String.Join(", ", astrFieldUpdates.ToArray) & " " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The key parameter is added here on its own. aspParams must therefore not
                    ' also contain @PileReStrikeID: that name would then appear twice in the SET
                    ' list and in the parameter declarations.
                    scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                    ' The caller's SqlParameter objects are attached to this command's collection
                    ' directly. A SqlParameter can belong to only one collection at a time, so the
                    ' same objects cannot be passed to another call.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using ' scCommand

                ' Dispose at End Using closes the connection even when an exception has already
                ' left the inner block.
                scConnection.Close()

            End Using ' scConnection

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Full overwrite of the row, like the self-connecting overload, but it runs on the caller's
    ''' already open connection with no transaction. Opening, closing and disposing the connection
    ''' remain the caller's job.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                            ByVal guidPileReStrikeID As Guid, _
                            ByVal strPileNumber As String, _
                            ByVal guidLocationID As System.Nullable(Of Guid), _
                            ByVal strRigPlantNumber As String, _
                            ByVal strHammerDrop As String, _
                            ByVal strTotalDropCount As String, _
                            ByVal strReStrikeMovement As String, _
                            ByVal strOperatorName As String, _
                            ByVal dtOperationDate As System.Nullable(Of Date), _
                            ByVal dtCreatedDate As System.Nullable(Of Date), _
                            ByVal dtModifiedDate As System.Nullable(Of Date), _
                            ByVal strZone As String, _
                            ByVal blnIsActive As Boolean)

        Dim strSQL As String

        Try

            strSQL = "UPDATE [PileReStrike] SET " & _
                     "[PileNumber] = @PileNumber, " & _
                     "[LocationID] = @LocationID, " & _
                     "[RigPlantNumber] = @RigPlantNumber, " & _
                     "[HammerDrop] = @HammerDrop, " & _
                     "[TotalDropCount] = @TotalDropCount, " & _
                     "[ReStrikeMovement] = @ReStrikeMovement, " & _
                     "[OperatorName] = @OperatorName, " & _
                     "[OperationDate] = @OperationDate, " & _
                     "[CreatedDate] = @CreatedDate, " & _
                     "[ModifiedDate] = @ModifiedDate, " & _
                     "[Zone] = @Zone, " & _
                     "[IsActive] = @IsActive " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            ' No transaction is given here. SqlClient refuses to run a command without one on a
            ' connection that has a pending local transaction, so that case needs the
            ' stTransaction overload instead.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If

                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If

                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If

                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = strReStrikeMovement
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If dtOperationDate.HasValue = False Then
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = dtOperationDate
                End If

                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' A missing id updates zero rows silently here too. Because no transaction is
                ' used, the change is autocommitted as soon as this call returns.
                scCommand.ExecuteNonQuery()

            End Using ' scCommand

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Sparse update on the caller's open connection with no transaction. The SET list is derived
    ''' from parameter names exactly as in the self-connecting ParamArray overload.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                            ByVal guidPileReStrikeID As Guid, _
                            ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim astrFieldUpdates As New List(Of String)

        Try
            ' A name without a leading @ is rejected before any SQL is built. Every other name is
            ' turned into a column assignment of the form "[Name] = @Name".
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    astrFieldUpdates.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' An empty aspParams yields an empty SET list, and the server rejects the statement
            ' when ExecuteNonQuery runs.
            strSQL = "UPDATE [PileReStrike] SET " & _
                     String.Join(", ", astrFieldUpdates.ToArray) & " " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' aspParams must not repeat @PileReStrikeID, because this line already supplies it
                ' for the WHERE clause.
                scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                ' Each passed SqlParameter stays attached to this command's collection after the
                ' call, so it cannot be added to another command.
                scCommand.Parameters.AddRange(aspParams)

                ' The connection is left open as the caller passed it. This method neither opens
                ' nor closes it.
                scCommand.ExecuteNonQuery()

            End Using ' scCommand

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Full overwrite of the row inside the caller's transaction, so it commits or rolls back
    ''' together with the caller's other work, such as an Insert on the same transaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidPileReStrikeID As Guid, _
                            ByVal strPileNumber As String, _
                            ByVal guidLocationID As System.Nullable(Of Guid), _
                            ByVal strRigPlantNumber As String, _
                            ByVal strHammerDrop As String, _
                            ByVal strTotalDropCount As String, _
                            ByVal strReStrikeMovement As String, _
                            ByVal strOperatorName As String, _
                            ByVal dtOperationDate As System.Nullable(Of Date), _
                            ByVal dtCreatedDate As System.Nullable(Of Date), _
                            ByVal dtModifiedDate As System.Nullable(Of Date), _
                            ByVal strZone As String, _
                            ByVal blnIsActive As Boolean)

        Dim strSQL As String

        Try

            strSQL = "UPDATE [PileReStrike] SET " & _
                     "[PileNumber] = @PileNumber, " & _
                     "[LocationID] = @LocationID, " & _
                     "[RigPlantNumber] = @RigPlantNumber, " & _
                     "[HammerDrop] = @HammerDrop, " & _
                     "[TotalDropCount] = @TotalDropCount, " & _
                     "[ReStrikeMovement] = @ReStrikeMovement, " & _
                     "[OperatorName] = @OperatorName, " & _
                     "[OperationDate] = @OperationDate, " & _
                     "[CreatedDate] = @CreatedDate, " & _
                     "[ModifiedDate] = @ModifiedDate, " & _
                     "[Zone] = @Zone, " & _
                     "[IsActive] = @IsActive " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            ' Both the connection and the transaction come from the caller. The connection must be
            ' the one the transaction was started on and must still be open.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                If guidLocationID.HasValue = False Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If

                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If

                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If

                If strReStrikeMovement Is Nothing Then
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ReStrikeMovement", SqlDbType.NVarChar).Value = strReStrikeMovement
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                If dtOperationDate.HasValue = False Then
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperationDate", SqlDbType.DateTime).Value = dtOperationDate
                End If

                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' If the caller later rolls back, this update is undone. A failure here is wrapped
                ' and rethrown, and no rollback happens in this method.
                scCommand.ExecuteNonQuery()

            End Using ' scCommand

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

    ''' <summary>
    ''' Sparse update inside the caller's transaction: only the columns named by aspParams change,
    ''' and the change commits with the caller's transaction.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal guidPileReStrikeID As Guid, _
                            ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim astrFieldUpdates As New List(Of String)

        Try
            ' The name rule matches the other ParamArray overloads. A bad name stops the call
            ' before the command is created, so nothing is sent within the transaction.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    astrFieldUpdates.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            strSQL = "UPDATE [PileReStrike] SET " & _
                     String.Join(", ", astrFieldUpdates.ToArray) & " " & _
                     "WHERE " & _
                     "[PileReStrikeID] = @PileReStrikeID"

            ' Enlisting the command in stTransaction is required when the connection has a pending
            ' local transaction. Otherwise SqlClient refuses to execute it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.Add("@PileReStrikeID", SqlDbType.UniqueIdentifier).Value = guidPileReStrikeID

                ' aspParams must not contain @PileReStrikeID, and its SqlParameter objects stay
                ' owned by this command's collection after the call.
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()

            End Using ' scCommand

        Catch thrAbort As System.Threading.ThreadAbortException

            Throw

        Catch excError As Exception

            ' A wrapped failure leaves the caller's transaction open. Deciding whether to roll it
            ' back is up to the caller.
            Throw New ApplicationException("clsDBPileReStrike.Update: " & _
                                            "Error updating record in table ""PileReStrike"": " & excError.Message, excError)

        End Try

    End Sub

End Class

' Writes one new row into the PileInstallationRecord table through a SqlConnection that the caller
' supplies. Two Insert overloads do this, and they differ only in who picks the PipeRecordID key.
' The first generates a fresh Guid on the client and returns it, while the second inserts whatever
' key the caller passes and returns nothing. Both build the same parameterized INSERT, map Nothing
' to DBNull for the columns that test for it, execute once, and wrap any failure except a thread
' abort in an ApplicationException. Neither overload opens or closes the connection, so its state
' and lifetime stay with the caller.
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDBPileInstallationRecord


#Region " Insert "

    ''' <summary>
    ''' Inserts a row in the PileInstallationRecord table.
    ''' </summary>
    ''' <param name="scConnection">The connection to use.</param>
    ''' <returns>The primary key to the newly inserted row.</returns>
    Public Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
        ByVal guidLocationID As System.Nullable(Of System.Guid), _
        ByVal strPipeNumber As String, _
        ByVal strPileNumber As String, _
        ByVal strFinalSetPer10Blows As String, _
        ByVal strFinalSet As String, _
        ByVal strVerticalityX As String, _
        ByVal strVerticalityY As String, _
        ByVal strPipeOffsetX As String, _
        ByVal strPipeOffsetY As String, _
        ByVal strComment As String, _
        ByVal strOperatorName As String, _
        ByVal strSignature As String, _
        ByVal strHammerDrop As String, _
        ByVal strPipeLength As String, _
        ByVal strDrivenLength As String, _
        ByVal strRigPlantNumber As String, _
        ByVal strTotalDropCount As String, _
        ByVal strDepthToTopOfSoil As String, _
        ByVal blnIsCompleted As System.Nullable(Of Boolean), _
        ByVal blnIsOriginalPipe As System.Nullable(Of Boolean), _
        ByVal dtCreatedDate As System.Nullable(Of DateTime), _
        ByVal dtModifiedDate As System.Nullable(Of DateTime), _
        ByVal strPlatformRL As String, _
        ByVal strTerminationComment As String, _
        ByVal strPitchedLength As String, _
        ByVal strPitchedLength2 As String, _
        ByVal strPitchedLength3 As String, _
        ByVal dtSectionCastDate As System.Nullable(Of DateTime), _
        ByVal dtSectionCastDate2 As System.Nullable(Of DateTime), _
        ByVal dtSectionCastDate3 As System.Nullable(Of DateTime), _
        ByVal strSectionNo As String, _
        ByVal strSectionNo2 As String, _
        ByVal strSectionNo3 As String, _
        ByVal strTempCompression As String, _
        ByVal strZone As String, _
        ByVal blnIsActive As Boolean) As System.Guid
        ' The column list and the VALUES list pair up by position, and each @name is bound by name
        ' to a parameter added below. Adding or renaming a column means changing both lists here,
        ' the matching parameter block, and the identical statement in the other overload.
        ' Otherwise execution fails because a referenced parameter was never supplied.
        Dim strSQL As String = "INSERT INTO [PileInstallationRecord] ([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]) VALUES (@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @FinalSetPer10Blows, @FinalSet, @VerticalityX, @VerticalityY, @PipeOffsetX, @PipeOffsetY, @Comment, @OperatorName, @Signature, @HammerDrop, @PipeLength, @DrivenLength, @RigPlantNumber, @TotalDropCount, @DepthToTopOfSoil, @IsCompleted, @IsOriginalPipe, @CreatedDate, @ModifiedDate, @PlatformRL, @TerminationComment, @PitchedLength, @PitchedLength2, @PitchedLength3, @SectionCastDate, @SectionCastDate2, @SectionCastDate3, @SectionNo, @SectionNo2, @SectionNo3, @TempCompression, @Zone, @IsActive)"
        ' Command creation and execution both sit inside this Try, so the caller sees one
        ' exception type for every database error. The only exception passed through untouched is
        ' a thread abort.
        Try
            ' Create a new primary key value
            Dim guidPipeRecordID As Guid = Guid.NewGuid()

            ' The Using block disposes the command when it ends, even on failure, but leaves
            ' scConnection alone. The connection must already be open when the call arrives, since
            ' nothing here opens it. An unopened connection makes ExecuteNonQuery throw, and the
            ' general Catch then wraps that error.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound before execution and returned only after ExecuteNonQuery
                ' succeeds, so a caller that gets a Guid back knows the row was written. Because
                ' the value is made on the client, no second query is needed to read back a
                ' server-generated key.
                scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                ' For a Nullable(Of Guid), Is Nothing is true exactly when it holds no value. In
                ' that case the parameter gets DBNull.Value, because SqlClient sends SQL NULL for
                ' DBNull.Value rather than for a Value of Nothing. The same test-then-assign
                ' pattern repeats for each string, Boolean and date argument down to
                ' TerminationComment.
                If guidLocationID Is Nothing Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    ' When a value is present, the boxed Guid is stored. For example, a LocationID
                    ' holding a value goes to the server as a uniqueidentifier, while an empty one
                    ' leaves LocationID NULL.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Strings are tested only for Nothing, so a zero-length string is not Nothing and
                ' is stored as a zero-length value rather than NULL. No size is set on NVarChar,
                ' so SqlClient infers the parameter size from the string's length.
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                ' FinalSetPer10Blows and the measurement fields after it are bound as NVarChar
                ' text, not numbers. Whatever the caller formats is stored verbatim, and no
                ' numeric parsing or validation happens in this method.
                If strFinalSetPer10Blows Is Nothing Then
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                End If
                If strFinalSet Is Nothing Then
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                End If
                If strVerticalityX Is Nothing Then
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                End If
                If strVerticalityY Is Nothing Then
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                End If
                If strPipeOffsetX Is Nothing Then
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                End If
                If strPipeOffsetY Is Nothing Then
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                End If
                If strComment Is Nothing Then
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If
                ' OperatorName and Signature follow the same rule. The string the caller passes is
                ' sent as is, with no trimming or length check in this method.
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If strSignature Is Nothing Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If
                If strPipeLength Is Nothing Then
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                End If
                If strDrivenLength Is Nothing Then
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                End If
                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If
                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If
                If strDepthToTopOfSoil Is Nothing Then
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                End If
                ' A Nullable(Of Boolean) gives three states here: True goes as bit 1, False as bit
                ' 0, and no value as NULL. A NULL IsCompleted therefore stays distinct from False.
                If blnIsCompleted Is Nothing Then
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                End If
                If blnIsOriginalPipe Is Nothing Then
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                End If
                ' SqlDbType.DateTime maps to SQL Server's datetime type, whose lower bound is far
                ' above DateTime.MinValue. A value below that bound fails when the command runs
                ' and reaches the caller wrapped in an ApplicationException. CreatedDate and
                ' ModifiedDate are stored as passed, and this method does not stamp them.
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' PlatformRL and TerminationComment are the last columns handled with the
                ' Nothing-to-DBNull check before the section fields.
                If strPlatformRL Is Nothing Then
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                End If
                If strTerminationComment Is Nothing Then
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                End If
                ' The three PitchedLength values are assigned straight to their parameters without
                ' the Nothing test used above. They reach SqlClient exactly as the caller passed
                ' them.
                scCommand.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                scCommand.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                scCommand.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3
                ' Each of the three section cast dates gets its own Nothing-to-DBNull check. Any
                ' of them can be NULL independently of the others and of the matching
                ' PitchedLength and SectionNo values.
                If dtSectionCastDate Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                End If
                If dtSectionCastDate2 Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                End If
                If dtSectionCastDate3 Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                End If
                ' SectionNo, SectionNo2 and SectionNo3 are bound without the Nothing test, like
                ' the PitchedLength trio.
                scCommand.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                scCommand.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                scCommand.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                ' TempCompression and Zone are bound in the same direct way, as NVarChar text.
                scCommand.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                ' IsActive is a plain Boolean, not Nullable, so it always has a value and this
                ' method never sends the column as NULL. False goes as bit 0.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the Command
                scCommand.ExecuteNonQuery()
            End Using

            ' Return the primary key
            Return guidPipeRecordID

        Catch exThreadAbortException As System.Threading.ThreadAbortException
            ' A bare Throw rethrows the original ThreadAbortException with its stack trace intact.
            ' This Catch must come before the general one, because VB takes the first matching
            ' Catch and the abort would otherwise be wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a SqlException from the server or an
            ' InvalidOperationException from a closed connection, becomes an ApplicationException.
            ' Its message is the method and table prefix followed by the original message, and the
            ' original is kept as InnerException. For example, a server message M yields
            ' "clsDBPileInstallationRecord.Insert: Error inserting record to table
            ' "PileInstallationRecord": M", and no key is returned.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: " & "Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Inserts a row in the PileInstallationRecord table.
    ''' </summary>
    ''' <param name="scConnection">The connection to use.</param>
    ''' <param name="guidPipeRecordID">The primary key for this record.</param>
    Public Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, _
        ByVal guidPipeRecordID As Guid, _
        ByVal guidLocationID As System.Nullable(Of System.Guid), _
        ByVal strPipeNumber As String, _
        ByVal strPileNumber As String, _
        ByVal strFinalSetPer10Blows As String, _
        ByVal strFinalSet As String, _
        ByVal strVerticalityX As String, _
        ByVal strVerticalityY As String, _
        ByVal strPipeOffsetX As String, _
        ByVal strPipeOffsetY As String, _
        ByVal strComment As String, _
        ByVal strOperatorName As String, _
        ByVal strSignature As String, _
        ByVal strHammerDrop As String, _
        ByVal strPipeLength As String, _
        ByVal strDrivenLength As String, _
        ByVal strRigPlantNumber As String, _
        ByVal strTotalDropCount As String, _
        ByVal strDepthToTopOfSoil As String, _
        ByVal blnIsCompleted As System.Nullable(Of Boolean), _
        ByVal blnIsOriginalPipe As System.Nullable(Of Boolean), _
        ByVal dtCreatedDate As System.Nullable(Of DateTime), _
        ByVal dtModifiedDate As System.Nullable(Of DateTime), _
        ByVal strPlatformRL As String, _
        ByVal strTerminationComment As String, _
        ByVal strPitchedLength As String, _
        ByVal strPitchedLength2 As String, _
        ByVal strPitchedLength3 As String, _
        ByVal dtSectionCastDate As System.Nullable(Of DateTime), _
        ByVal dtSectionCastDate2 As System.Nullable(Of DateTime), _
        ByVal dtSectionCastDate3 As System.Nullable(Of DateTime), _
        ByVal strSectionNo As String, _
        ByVal strSectionNo2 As String, _
        ByVal strSectionNo3 As String, _
        ByVal strTempCompression As String, _
        ByVal strZone As String, _
        ByVal blnIsActive As Boolean)
        ' This is the same statement as in the key-generating overload. The two copies share
        ' nothing, so they must be kept identical in columns and parameter names by hand.
        Dim strSQL As String = "INSERT INTO [PileInstallationRecord] ([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], [FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], [ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], [SectionNo2], [SectionNo3], [TempCompression], [Zone], [IsActive]) VALUES (@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @FinalSetPer10Blows, @FinalSet, @VerticalityX, @VerticalityY, @PipeOffsetX, @PipeOffsetY, @Comment, @OperatorName, @Signature, @HammerDrop, @PipeLength, @DrivenLength, @RigPlantNumber, @TotalDropCount, @DepthToTopOfSoil, @IsCompleted, @IsOriginalPipe, @CreatedDate, @ModifiedDate, @PlatformRL, @TerminationComment, @PitchedLength, @PitchedLength2, @PitchedLength3, @SectionCastDate, @SectionCastDate2, @SectionCastDate3, @SectionNo, @SectionNo2, @SectionNo3, @TempCompression, @Zone, @IsActive)"
        ' Error handling matches the other overload: callers get an ApplicationException for any
        ' failure except a thread abort.
        Try
            ' This overload serves callers that already hold the key they want stored. It shares
            ' the other overload's precondition that scConnection is already open, and it also
            ' disposes only the command.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's key goes in unchanged. If a row with that PipeRecordID already
                ' exists, the insert is rejected by the server and the error comes back wrapped,
                ' so callers that reuse a key get a failure, not an update.
                scCommand.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                ' The optional fields below are mapped exactly as in the other overload. Nothing,
                ' or an empty Nullable, becomes DBNull.Value, and anything else is sent as given.
                If guidLocationID Is Nothing Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                If strPipeNumber Is Nothing Then
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                End If
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strFinalSetPer10Blows Is Nothing Then
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                End If
                If strFinalSet Is Nothing Then
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                End If
                If strVerticalityX Is Nothing Then
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                End If
                If strVerticalityY Is Nothing Then
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                End If
                If strPipeOffsetX Is Nothing Then
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                End If
                If strPipeOffsetY Is Nothing Then
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                End If
                If strComment Is Nothing Then
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                End If
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                If strSignature Is Nothing Then
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                End If
                If strHammerDrop Is Nothing Then
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                End If
                If strPipeLength Is Nothing Then
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                End If
                If strDrivenLength Is Nothing Then
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                End If
                If strRigPlantNumber Is Nothing Then
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                End If
                If strTotalDropCount Is Nothing Then
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                End If
                If strDepthToTopOfSoil Is Nothing Then
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                End If
                ' As above, an empty Nullable(Of Boolean) stores NULL, which stays distinct from a
                ' stored False.
                If blnIsCompleted Is Nothing Then
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                End If
                If blnIsOriginalPipe Is Nothing Then
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                End If
                ' The two timestamps are taken from the caller unchanged, and this overload does
                ' not fill them in either.
                If dtCreatedDate Is Nothing Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                If dtModifiedDate Is Nothing Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                If strPlatformRL Is Nothing Then
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                End If
                If strTerminationComment Is Nothing Then
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                End If
                ' These three are bound directly with no Nothing check, as in the other overload.
                scCommand.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                scCommand.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                scCommand.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3
                ' Each of the three cast dates can be NULL on its own, using the same check as the
                ' other overload.
                If dtSectionCastDate Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                End If
                If dtSectionCastDate2 Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                End If
                If dtSectionCastDate3 Is Nothing Then
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                End If
                ' SectionNo through Zone are also bound directly, matching the key-generating
                ' overload.
                scCommand.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                scCommand.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                scCommand.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                scCommand.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                ' IsActive is non-nullable here too, so each row inserted through this overload
                ' carries an explicit bit value.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute the Command
                scCommand.ExecuteNonQuery()
            End Using

        Catch exThreadAbortException As System.Threading.ThreadAbortException
            ' The same ordering rule applies as in the other overload: this Catch must precede the
            ' general one so the abort is not wrapped.
            Throw
        Catch ex As Exception
            ' The wrapping and message are the same as in the other overload, including the
            ' method-name prefix, so the message alone does not say which overload failed. The
            ' InnerException holds the original error.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: " & "Error inserting record to table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try
    End Sub

#End Region ' Insert

End Class ' clsDBPileInstallationRecord

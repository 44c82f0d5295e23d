Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileInstallationRecord

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Create a new record in table "PileInstallationRecord".
    ''' </summary>
    ''' <returns>ID of new record (type Guid).</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function Insert(ByVal guidLocationID As Guid?, _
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
                                  ByVal blnIsCompleted As Boolean?, _
                                  ByVal blnIsOriginalPipe As Boolean?, _
                                  ByVal dtCreatedDate As Date?, _
                                  ByVal dtModifiedDate As Date?, _
                                  ByVal strPlatformRL As String, _
                                  ByVal strTerminationComment As String, _
                                  ByVal strPitchedLength As String, _
                                  ByVal strPitchedLength2 As String, _
                                  ByVal strPitchedLength3 As String, _
                                  ByVal dtSectionCastDate As Date?, _
                                  ByVal dtSectionCastDate2 As Date?, _
                                  ByVal dtSectionCastDate3 As Date?, _
                                  ByVal strSectionNo As String, _
                                  ByVal strSectionNo2 As String, _
                                  ByVal strSectionNo3 As String, _
                                  ByVal strTempCompression As String, _
                                  ByVal strZone As String, _
                                  ByVal blnIsActive As Boolean) As Guid

        ' Columns and VALUES pair up by position, but parameters bind by name, so the order of the
        ' Add calls below does not matter. A new field needs a column, a matching @name here and a
        ' parameter added below. The Sub overload holds the same statement and must be kept in
        ' step with this one.
        Const strSQL As String = _
            "INSERT INTO [PileInstallationRecord] " & _
            "([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
            "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], " & _
            "[PipeOffsetY], [Comment], [OperatorName], [Signature], " & _
            "[HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
            "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], " & _
            "[IsOriginalPipe], [CreatedDate], [ModifiedDate], " & _
            "[PlatformRL], [TerminationComment], [PitchedLength], " & _
            "[PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], " & _
            "[SectionNo], [SectionNo2], [SectionNo3], [TempCompression], " & _
            "[Zone], [IsActive]) " & _
            "VALUES " & _
            "(@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @FinalSetPer10Blows, " & _
            "@FinalSet, @VerticalityX, @VerticalityY, @PipeOffsetX, " & _
            "@PipeOffsetY, @Comment, @OperatorName, @Signature, " & _
            "@HammerDrop, @PipeLength, @DrivenLength, @RigPlantNumber, " & _
            "@TotalDropCount, @DepthToTopOfSoil, @IsCompleted, " & _
            "@IsOriginalPipe, @CreatedDate, @ModifiedDate, " & _
            "@PlatformRL, @TerminationComment, @PitchedLength, @PitchedLength2, @PitchedLength3, " & _
            "@SectionCastDate, @SectionCastDate2, @SectionCastDate3, " & _
            "@SectionNo, @SectionNo2, @SectionNo3, @TempCompression, " & _
            "@Zone, @IsActive)"

        ' The key is made on the client before the insert, so the caller learns it without a
        ' second query to read it back.
        Dim guidID As Guid = Guid.NewGuid

        Try
            ' Using disposes the connection on every exit path, a failed insert included.
            Using cnn As New SqlConnection(g_strConnectionString)
                ' Open sits inside the Try, so a failure to connect is wrapped in the same
                ' ApplicationException as a failed insert.
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' This is the key generated above and the value the function returns.
                    cmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied, so a SQL
                    ' NULL has to be sent as DBNull.Value. This If/Else pattern is what turns a
                    ' missing value into NULL.
                    If Not guidLocationID.HasValue Then
                        cmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' A Guid? that has a value boxes to its underlying Guid, which is what the
                        ' UniqueIdentifier parameter takes.
                        cmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' Only Nothing becomes NULL. An empty string is stored as an empty string, so
                    ' callers that mean "no value" must pass Nothing.
                    If strPipeNumber Is Nothing Then
                        cmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    If strPileNumber Is Nothing Then
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strFinalSetPer10Blows Is Nothing Then
                        cmd.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                    End If
                    If strFinalSet Is Nothing Then
                        cmd.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                    End If

                    If strVerticalityX Is Nothing Then
                        cmd.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                    End If
                    If strVerticalityY Is Nothing Then
                        cmd.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                    End If
                    If strPipeOffsetX Is Nothing Then
                        cmd.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                    End If
                    If strPipeOffsetY Is Nothing Then
                        cmd.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                    End If
                    If strComment Is Nothing Then
                        cmd.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If
                    If strOperatorName Is Nothing Then
                        cmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If
                    If strSignature Is Nothing Then
                        cmd.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                    End If
                    If strHammerDrop Is Nothing Then
                        cmd.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                    End If
                    If strPipeLength Is Nothing Then
                        cmd.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                    End If
                    If strDrivenLength Is Nothing Then
                        cmd.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                    End If
                    If strRigPlantNumber Is Nothing Then
                        cmd.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                    End If
                    If strTotalDropCount Is Nothing Then
                        cmd.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                    End If
                    If strDepthToTopOfSoil Is Nothing Then
                        cmd.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                    End If
                    ' A Boolean? holding Nothing is stored as NULL, which stays distinct from
                    ' False (0) in the bit column.
                    If Not blnIsCompleted.HasValue Then
                        cmd.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                    End If
                    If Not blnIsOriginalPipe.HasValue Then
                        cmd.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                    End If
                    ' SqlDbType.DateTime covers only 1 January 1753 to 31 December 9999 and rounds
                    ' times to steps of 1/300 second. Date.MinValue, the default of a Date that
                    ' was never set, fails at ExecuteNonQuery, and a time of 12:00:00.005 is
                    ' stored as 12:00:00.007. Pass Nothing, not an unset Date, when there is no
                    ' date.
                    If Not dtCreatedDate.HasValue Then
                        cmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    If strPlatformRL Is Nothing Then
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                    End If
                    If strTerminationComment Is Nothing Then
                        cmd.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                    End If

                    cmd.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                    cmd.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                    cmd.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3

                    ' The DateTime range and rounding rules above apply to all three section cast
                    ' dates. Each is set on its own, so any of the three may be NULL while the
                    ' others hold dates.
                    If Not dtSectionCastDate.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                    End If

                    If Not dtSectionCastDate2.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                    End If

                    If Not dtSectionCastDate3.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                    End If

                    cmd.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                    cmd.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                    cmd.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                    cmd.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression

                    cmd.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    ' IsActive is a plain Boolean, so this column always receives 0 or 1 and never
                    ' NULL.
                    cmd.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive


                    ' The returned row count is not read. A constraint or conversion error
                    ' surfaces here as an exception and is wrapped below.
                    cmd.ExecuteNonQuery()
                End Using

                ' On the exception path this line is skipped, and End Using still closes the
                ' connection.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Must stay above the general Exception catch. Otherwise a thread abort would be
            ' wrapped in ApplicationException, and handlers that test for ThreadAbortException
            ' would miss it.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so a caller can still reach the
            ' SqlException and its error number. The message puts ex.Message after the method and
            ' table name.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: Error inserting record to table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

        ' Reached only after ExecuteNonQuery has returned. Any failure leaves by an exception
        ' instead, so a returned Guid names the row this call just inserted.
        Return guidID
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Create a new record in table "PileInstallationRecord".
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Sub Insert(ByVal guidPipeRecordID As System.Guid, ByVal guidLocationID As Guid?, _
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
                                  ByVal blnIsCompleted As Boolean?, _
                                  ByVal blnIsOriginalPipe As Boolean?, _
                                  ByVal dtCreatedDate As Date?, _
                                  ByVal dtModifiedDate As Date?, _
                                  ByVal strPlatformRL As String, _
                                  ByVal strTerminationComment As String, _
                                  ByVal strPitchedLength As String, _
                                  ByVal strPitchedLength2 As String, _
                                  ByVal strPitchedLength3 As String, _
                                  ByVal dtSectionCastDate As Date?, _
                                  ByVal dtSectionCastDate2 As Date?, _
                                  ByVal dtSectionCastDate3 As Date?, _
                                  ByVal strSectionNo As String, _
                                  ByVal strSectionNo2 As String, _
                                  ByVal strSectionNo3 As String, _
                                  ByVal strTempCompression As String, _
                                  ByVal strZone As String, _
                                  ByVal blnIsActive As Boolean)

        ' Same insert as the Function overload, but the caller supplies PipeRecordID and nothing
        ' is returned. The id is written exactly as passed, with no check here, so the caller owns
        ' its uniqueness.
        Const strSQL As String = _
            "INSERT INTO [PileInstallationRecord] " & _
            "([PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
            "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], " & _
            "[PipeOffsetY], [Comment], [OperatorName], [Signature], " & _
            "[HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
            "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], " & _
            "[IsOriginalPipe], [CreatedDate], [ModifiedDate], " & _
            "[PlatformRL], [TerminationComment], [PitchedLength], " & _
            "[PitchedLength2], [PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], " & _
            "[SectionNo], [SectionNo2], [SectionNo3], [TempCompression], " & _
            "[Zone], [IsActive]) " & _
            "VALUES " & _
            "(@PipeRecordID, @LocationID, @PipeNumber, @PileNumber, @FinalSetPer10Blows, " & _
            "@FinalSet, @VerticalityX, @VerticalityY, @PipeOffsetX, " & _
            "@PipeOffsetY, @Comment, @OperatorName, @Signature, " & _
            "@HammerDrop, @PipeLength, @DrivenLength, @RigPlantNumber, " & _
            "@TotalDropCount, @DepthToTopOfSoil, @IsCompleted, " & _
            "@IsOriginalPipe, @CreatedDate, @ModifiedDate, " & _
            "@PlatformRL, @TerminationComment, @PitchedLength, @PitchedLength2, @PitchedLength3, " & _
            "@SectionCastDate, @SectionCastDate2, @SectionCastDate3, " & _
            "@SectionNo, @SectionNo2, @SectionNo3, @TempCompression, " & _
            "@Zone, @IsActive)"


        ' Error handling matches the Function overload: thread aborts are rethrown unchanged, and
        ' everything else is wrapped with the table name.
        Try
            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' Caller-supplied key. Unlike the Function overload, no Guid is generated
                    ' here.
                    cmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    ' Nothing is sent as DBNull.Value for the same reason as in the Function
                    ' overload, because a parameter whose Value is Nothing counts as not supplied.
                    If Not guidLocationID.HasValue Then
                        cmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' As above, an empty string is stored as an empty string and only Nothing
                    ' becomes NULL.
                    If strPipeNumber Is Nothing Then
                        cmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    If strPileNumber Is Nothing Then
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strFinalSetPer10Blows Is Nothing Then
                        cmd.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@FinalSetPer10Blows", SqlDbType.NVarChar).Value = strFinalSetPer10Blows
                    End If
                    If strFinalSet Is Nothing Then
                        cmd.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@FinalSet", SqlDbType.NVarChar).Value = strFinalSet
                    End If

                    If strVerticalityX Is Nothing Then
                        cmd.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@VerticalityX", SqlDbType.NVarChar).Value = strVerticalityX
                    End If
                    If strVerticalityY Is Nothing Then
                        cmd.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@VerticalityY", SqlDbType.NVarChar).Value = strVerticalityY
                    End If
                    If strPipeOffsetX Is Nothing Then
                        cmd.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeOffsetX", SqlDbType.NVarChar).Value = strPipeOffsetX
                    End If
                    If strPipeOffsetY Is Nothing Then
                        cmd.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeOffsetY", SqlDbType.NVarChar).Value = strPipeOffsetY
                    End If
                    If strComment Is Nothing Then
                        cmd.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@Comment", SqlDbType.NVarChar).Value = strComment
                    End If
                    If strOperatorName Is Nothing Then
                        cmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If
                    If strSignature Is Nothing Then
                        cmd.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@Signature", SqlDbType.NVarChar).Value = strSignature
                    End If
                    If strHammerDrop Is Nothing Then
                        cmd.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@HammerDrop", SqlDbType.NVarChar).Value = strHammerDrop
                    End If
                    If strPipeLength Is Nothing Then
                        cmd.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PipeLength", SqlDbType.NVarChar).Value = strPipeLength
                    End If
                    If strDrivenLength Is Nothing Then
                        cmd.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DrivenLength", SqlDbType.NVarChar).Value = strDrivenLength
                    End If
                    If strRigPlantNumber Is Nothing Then
                        cmd.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@RigPlantNumber", SqlDbType.NVarChar).Value = strRigPlantNumber
                    End If
                    If strTotalDropCount Is Nothing Then
                        cmd.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@TotalDropCount", SqlDbType.NVarChar).Value = strTotalDropCount
                    End If
                    If strDepthToTopOfSoil Is Nothing Then
                        cmd.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@DepthToTopOfSoil", SqlDbType.NVarChar).Value = strDepthToTopOfSoil
                    End If
                    ' A Boolean? holding Nothing becomes NULL, kept distinct from False.
                    If Not blnIsCompleted.HasValue Then
                        cmd.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@IsCompleted", SqlDbType.Bit).Value = blnIsCompleted
                    End If
                    If Not blnIsOriginalPipe.HasValue Then
                        cmd.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@IsOriginalPipe", SqlDbType.Bit).Value = blnIsOriginalPipe
                    End If
                    ' The same DateTime rule applies here: years 1753 to 9999 only, rounded to
                    ' 1/300 second, so an unset Date fails the insert.
                    If Not dtCreatedDate.HasValue Then
                        cmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    If strPlatformRL Is Nothing Then
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                    End If
                    If strTerminationComment Is Nothing Then
                        cmd.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@TerminationComment", SqlDbType.NVarChar).Value = strTerminationComment
                    End If

                    cmd.Parameters.Add("@PitchedLength", SqlDbType.NVarChar).Value = strPitchedLength
                    cmd.Parameters.Add("@PitchedLength2", SqlDbType.NVarChar).Value = strPitchedLength2
                    cmd.Parameters.Add("@PitchedLength3", SqlDbType.NVarChar).Value = strPitchedLength3

                    ' Each section cast date becomes NULL on its own when it has no value.
                    If Not dtSectionCastDate.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate", SqlDbType.DateTime).Value = dtSectionCastDate
                    End If

                    If Not dtSectionCastDate2.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate2", SqlDbType.DateTime).Value = dtSectionCastDate2
                    End If

                    If Not dtSectionCastDate3.HasValue Then
                        cmd.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SectionCastDate3", SqlDbType.DateTime).Value = dtSectionCastDate3
                    End If

                    cmd.Parameters.Add("@SectionNo", SqlDbType.NVarChar).Value = strSectionNo
                    cmd.Parameters.Add("@SectionNo2", SqlDbType.NVarChar).Value = strSectionNo2
                    cmd.Parameters.Add("@SectionNo3", SqlDbType.NVarChar).Value = strSectionNo3
                    cmd.Parameters.Add("@TempCompression", SqlDbType.NVarChar).Value = strTempCompression

                    cmd.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    ' Always 0 or 1, never NULL.
                    cmd.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive


                    ' Any failure here is wrapped in ApplicationException below, with the
                    ' SqlException kept inside.
                    cmd.ExecuteNonQuery()
                End Using

                ' Skipped when an exception is thrown, and End Using still closes the connection.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Must stay above the general catch so a thread abort keeps its own type.
            Throw
        Catch ex As Exception
            ' InnerException keeps the original error for callers that need its details.
            Throw New ApplicationException("clsDBPileInstallationRecord.Insert: Error inserting record to table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

    End Sub

End Class

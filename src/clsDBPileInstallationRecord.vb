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

        ' The Try covers connecting, binding and executing, so any failure after the key is made
        ' reaches the two Catch blocks below. In that case the Guid in guidID is dropped and is
        ' never returned.
        Try
            ' Using disposes the connection on every exit path, a failed insert included.
            Using cnn As New SqlConnection(g_strConnectionString)
                ' Open sits inside the Try, so a failure to connect is wrapped in the same
                ' ApplicationException as a failed insert.
                cnn.Open()

                ' Each parameter below is added exactly once per call, one per @name in strSQL. A
                ' name added twice would give the command two parameters with the same name.
                Using cmd As New SqlCommand(strSQL, cnn)

                    ' This is the key generated above and the value the function returns.
                    cmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidID
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied, so a SQL
                    ' NULL has to be sent as DBNull.Value. This If/Else pattern is what turns a
                    ' missing value into NULL.
                    If Not guidLocationID.HasValue Then
                        ' GetPileInstallationRecord filters by equality on LocationID, so a record
                        ' stored here with a NULL LocationID is never returned by that query.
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
                        ' Strings are bound as NVarChar with no Size, so ADO.NET sizes each
                        ' parameter from its value. A value longer than the column's defined width
                        ' makes SQL Server reject the insert with a truncation error, which comes
                        ' back through the general Catch below.
                        cmd.Parameters.Add("@PipeNumber", SqlDbType.NVarChar).Value = strPipeNumber
                    End If
                    ' Both reports below treat a PileNumber ending in "-RD" as a re-drive of the
                    ' scheduled number without that suffix. A re-drive record is stored under that
                    ' suffixed number, not under the scheduled one.
                    If strPileNumber Is Nothing Then
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' FinalSetPer10Blows and FinalSet are separate columns with separate
                    ' arguments. Both reports below read FinalSetPer10Blows as their "Final Set",
                    ' while GetPileInstallationRecord returns only FinalSet.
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

                    ' The two verticality and two offset values are returned raw by
                    ' GetPilingIssueReport, after the report's empty check columns, so the form
                    ' can work from them.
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
                    ' HammerDrop, PipeLength, DrivenLength and RigPlantNumber come back from
                    ' GetTurnoverSummaryReport as "Hammer Drop Height", "Pitch L", "Driven Length"
                    ' and "Rig", for the first drive and for the first re-drive.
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
                    ' Both reports label this column "Depth of Plug".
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
                        ' A Boolean? that holds True or False boxes to that Boolean and is sent as
                        ' 1 or 0. GetPilingIssueReport keeps only rows where IsCompleted = 1, so
                        ' NULL or False here leaves the drive out of that report.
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
                        ' CreatedDate is the column that every date range below tests with
                        ' BETWEEN, so a NULL here keeps the row out of any query that filters by
                        ' date. In ascending order SQL Server sorts NULL before any date, so the
                        ' turnover report's first-drive numbering would place such a record first.
                        cmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    If Not dtModifiedDate.HasValue Then
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' The issue report returns PlatformRL as "Platform RL", and so does the
                    ' turnover report for the first drive.
                    If strPlatformRL Is Nothing Then
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@PlatformRL", SqlDbType.NVarChar).Value = strPlatformRL
                    End If
                    ' Of the queries below, only the turnover report reads TerminationComment, and
                    ' only for the first re-drive.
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
            ' Each call opens its own connection and runs no transaction, so two inserts made one
            ' after the other do not stand or fall together. A failure in the second leaves the
            ' first row in place.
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

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates only the columns named by the parameters (each named "@" + column) of the record
    ''' with this PipeRecordID.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub Update(ByVal guidPipeRecordID As Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Holds one "[column] = @name" item per parameter. The list becomes the SET clause, so the
        ' columns updated are exactly the ones the parameters name.
        Dim lstSet As New List(Of String)

        Try
            ' Parameters are read in the order given, and the SET items keep that order. An empty
            ' ParamArray leaves nothing after SET, so the server rejects the statement, and the
            ' caller receives the wrapped ApplicationException.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This throw sits inside the Try, so the general Catch wraps it a second time.
                    ' The caller sees an ApplicationException carrying the Update prefix, with
                    ' this exception as its InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with its leading '@' characters removed.
                ' For example, "@DrivenLength" gives "[DrivenLength] = @DrivenLength". Each
                ' parameter carries its own type and value, so callers set SqlDbType themselves
                ' and use DBNull.Value for NULL, as Insert does.
                lstSet.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With "@Comment" and "@IsCompleted", this gives "UPDATE [PileInstallationRecord] SET
            ' [Comment] = @Comment, [IsCompleted] = @IsCompleted WHERE [PipeRecordID] =
            ' @PipeRecordID". The text is built before any connection opens, so a bad parameter
            ' name fails without touching the database.
            Dim strSQL As String = "UPDATE [PileInstallationRecord] SET " & String.Join(", ", lstSet.ToArray()) & " WHERE [PipeRecordID] = @PipeRecordID"

            ' The connection opens only after every parameter name has passed the check above.
            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' This method adds the key parameter itself. Callers pass only the columns to
                    ' change, never @PipeRecordID, because that would give the command the same
                    ' name twice.
                    cmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    ' AddRange attaches the caller's own SqlParameter objects to this command.
                    ' ADO.NET allows a parameter to belong to only one collection at a time, so
                    ' each call needs freshly made parameters, not ones already used on another
                    ' command.
                    cmd.Parameters.AddRange(aspParams)
                    ' The affected row count is not read. An id with no matching row updates
                    ' nothing and raises no error.
                    cmd.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A SqlException, such as one for a column name that the table lacks, travels as
            ' InnerException beneath this message.
            Throw New ApplicationException("clsDBPileInstallationRecord.Update: Error updating record in table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Deletes the record with this PipeRecordID from table "PileInstallationRecord".
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Shared Sub Delete(ByVal guidPipeRecordID As Guid)

        ' The key is the only filter, so only rows with this PipeRecordID are removed. The row is
        ' deleted outright, unlike the IsActive = 0 rows that the report queries below skip but
        ' keep.
        Const strSQL As String = "DELETE FROM [PileInstallationRecord] WHERE [PipeRecordID] = @PipeRecordID"

        Try
            ' As in the other methods, the connection lives only for this one statement and is
            ' disposed on every exit path.
            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The id is bound as a typed UniqueIdentifier, the same type Insert uses for
                    ' the key.
                    cmd.Parameters.Add("@PipeRecordID", SqlDbType.UniqueIdentifier).Value = guidPipeRecordID
                    ' The count is not read, as in Update. Deleting an id that does not exist
                    ' completes without error.
                    cmd.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A delete that the server refuses arrives here and is wrapped with the Delete prefix,
            ' keeping the original as InnerException.
            Throw New ApplicationException("clsDBPileInstallationRecord.Delete: Error deleting data from table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns every record that matches all parameters (each named "@" + column) by equality;
    ''' every record when none is given.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtPileInstallationRecord

        ' Holds one equality test per parameter. The tests are joined with AND, so a row must pass
        ' all of them.
        Dim alsCriteria As New List(Of String)
        ' Every column of the table is selected, so the typed table filled below receives the full
        ' record. That differs from GetPileInstallationRecord's shorter column list.
        Dim strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], [FinalSetPer10Blows], " & _
            "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], [Comment], " & _
            "[OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], [RigPlantNumber], " & _
            "[TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], [CreatedDate], " & _
            "[ModifiedDate], [PlatformRL], [TerminationComment], [PitchedLength], [PitchedLength2], " & _
            "[PitchedLength3], [SectionCastDate], [SectionCastDate2], [SectionCastDate3], [SectionNo], " & _
            "[SectionNo2], [SectionNo3], [TempCompression], [Zone], " & _
            "[IsActive] FROM [PileInstallationRecord]"

        Try
            ' For example, "@PileNumber" and "@IsActive" produce " WHERE [PileNumber] =
            ' @PileNumber AND [IsActive] = @IsActive". With no parameters there is no WHERE
            ' clause, and every row in the table is returned.
            For Each spParam As SqlParameter In aspParams
                ' Checked before any connection opens. A bad name reaches the caller wrapped once
                ' more by the general Catch, with the GetDataTable prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, and the text left is used as the
                ' column name. A parameter set to DBNull.Value never matches, because NULL = NULL
                ' is not true in SQL, so this method cannot select rows where a column is NULL.
                alsCriteria.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Join is the Visual Basic string function, which gives the same result as
            ' String.Join.
            If alsCriteria.Count > 0 Then strSQL &= " WHERE " & Join(alsCriteria.ToArray, " AND ")

            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' As in Update, the caller's parameter objects are attached to this command
                    ' and cannot sit in another command's collection at the same time.
                    cmd.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(cmd)
                        ' The typed table is a DataTable, since Fill takes one. Fill matches
                        ' result columns to its columns by name and adds any column the table does
                        ' not yet have.
                        Dim dtTable As New clsDtPileInstallationRecord
                        sdaAdapter.Fill(dtTable)
                        ' Returning from inside the Using blocks still disposes the adapter,
                        ' command and connection on the way out, which is why there is no explicit
                        ' Close here.
                        Return dtTable
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetDataTable: Error retrieving data from table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the records of a pile at a location created between the two dates (both included),
    ''' newest first, with the columns of GetPileInstallationRecord(location, pile).
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetPileInstallationRecord(ByVal guidLocation As Guid, ByVal pileNumber As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable

        ' The table returned has no FinalSetPer10Blows, ModifiedDate, PlatformRL,
        ' TerminationComment, pitched length, section, TempCompression, Zone or IsActive columns.
        ' IsActive is not filtered either, so inactive records come back too. PileNumber is
        ' matched exactly, so re-drives stored with "-RD" are not included.
        Const strSQL As String = "SELECT [PipeRecordID], [LocationID], [PipeNumber], [PileNumber], " & _
            "[FinalSet], [VerticalityX], [VerticalityY], [PipeOffsetX], [PipeOffsetY], " & _
            "[Comment], [OperatorName], [Signature], [HammerDrop], [PipeLength], [DrivenLength], " & _
            "[RigPlantNumber], [TotalDropCount], [DepthToTopOfSoil], [IsCompleted], [IsOriginalPipe], " & _
            "[CreatedDate] FROM [PileInstallationRecord] WHERE [LocationID] = @LocationID AND [PileNumber] = @PileNumber " & _
            "AND [CreatedDate] BETWEEN @StartDate AND @EndDate ORDER BY [CreatedDate] DESC"
        ' A plain DataTable named after the source table. Fill creates its columns from the result
        ' set.
        Dim dtTable As New DataTable("PileInstallationRecord")

        Try
            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' Each value is bound as a typed parameter. pileNumber is compared by
                    ' equality, so NULL pile numbers in the table never match.
                    cmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocation
                    cmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = pileNumber
                    ' BETWEEN includes both ends at full DateTime precision. An endDate at
                    ' midnight therefore keeps only records created exactly at that instant of its
                    ' day, not later ones. Date.MinValue is outside the DateTime range, so an
                    ' unset date makes the command fail.
                    cmd.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = startDate
                    cmd.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = endDate

                    Using sdaAdapter As New SqlDataAdapter(cmd)
                        ' The connection is already open, and Fill leaves it in the state it found
                        ' it, so the Close below is what ends it.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPileInstallationRecord: Error retrieving data from table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

        ' Reached only after Fill has succeeded. When no record matches, the table still has its
        ' columns and has zero rows.
        Return dtTable

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Daily piling issue report: the completed drives (re-drives included) made between the two
    ''' dates in the areas LIKE strPileArea, of diameter strPileDiameter unless that is empty,
    ''' with the design values of the scheduled pile. The first 15 columns are the ones shown; the
    ''' check columns come back empty for the form to work out, the inputs follow.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetPilingIssueReport(ByVal strPileArea As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable

        ' The statement is built in steps inside the Try. The optional diameter test and the ORDER
        ' BY are appended after the base query.
        Dim strSQL As String
        Dim dtTable As New DataTable("PileInstallationRecord")

        Try
            ' The TOP 1 subquery ties each drive to at most one active schedule row, found by the
            ' pile number with every "-RD" removed, so re-drive "P12-RD" reads the design values
            ' of "P12". Because it is a LEFT JOIN, a drive with no active schedule row still
            ' appears, with the ps columns NULL. CAST AS DATE drops the time of day from Date
            ' Installed.
            strSQL = "SELECT pir.[PileNumber] AS [Pile Number], CAST(pir.[CreatedDate] AS DATE) AS [Date Installed], " & _
                "pir.[FinalSetPer10Blows] AS [Final Set], '' AS [Verticality], '' AS [Plan Measurement], '' AS [Tip Elevation], " & _
                "ps.[TipElevation] AS [Designed Tip Elevation], '' AS [Toe Above Design], '' AS [Coating Elevation - Top], " & _
                "'' AS [Coating Elevation -  Bottom], '' AS [Coating Low Issue], '' AS [Coating Upper Issue], '' AS [Plug RL], " & _
                "'' AS [Required Drill Out (m)], '' AS [Length Cut Off Pile], '' AS [Plan Position Measurement], " & _
                "pir.[VerticalityX], pir.[VerticalityY], pir.[PipeOffsetX], pir.[PipeOffsetY], pir.[PlatformRL] AS [Platform RL], " & _
                "pir.[DrivenLength] AS [Driven Length], pir.[DepthToTopOfSoil] AS [Depth of Plug], pir.[PipeLength], " & _
                "ps.[PileCutOffLevel], ps.[MinBaseOfCoatingLevel] AS [Minimum Base of Coating Level (m above Site Datum)], " & _
                "ps.[RequiredTopOfSoilPlug] AS [Required Top of Soil Plug], ps.[PileDiameter], pir.[PipeNumber], pir.[PipeRecordID] " & _
                "FROM [PileInstallationRecord] AS pir " & _
                "LEFT JOIN [PileSchedule] AS ps ON ps.[PileID] = (SELECT TOP 1 [PileID] FROM [PileSchedule] WHERE [IsActive] = 1 AND [PileNumber] = REPLACE(pir.[PileNumber], '-RD', '')) " & _
                "WHERE pir.[IsActive] = 1 AND pir.[IsCompleted] = 1 AND (pir.[PileNumber] LIKE @PileArea OR pir.[Zone] LIKE @PileArea) " & _
                "AND pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            ' Visual Basic compares a Nothing string as equal to "", so Nothing also skips this
            ' filter. When a diameter is given, drives whose LEFT JOIN found no schedule row drop
            ' out, because their NULL PileDiameter never equals the parameter.
            If strPileDiameter <> "" Then strSQL &= " AND ps.[PileDiameter] = @PileDiameter"
            ' Rows come oldest drive first. Drives with the same CreatedDate are ordered by pile
            ' number.
            strSQL &= " ORDER BY pir.[CreatedDate], pir.[PileNumber]"

            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The area is a LIKE pattern tested against both pile number and zone, so the
                    ' caller supplies any wildcards. "A1%" matches "A1-023" and its re-drive
                    ' "A1-023-RD". A pattern without wildcards matches only its exact text.
                    cmd.Parameters.Add("@PileArea", SqlDbType.NVarChar).Value = strPileArea
                    ' Both ends of the range are included, at full DateTime precision, the same as
                    ' in GetPileInstallationRecord.
                    cmd.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = startDate
                    cmd.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = endDate
                    ' This must stay in step with the test above that puts @PileDiameter into the
                    ' SQL. The clause without this parameter makes the server report an undeclared
                    ' variable.
                    If strPileDiameter <> "" Then cmd.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    ' A CommandTimeout of 0 removes the time limit, replacing the default of 30
                    ' seconds, so a long date range over many drives is not cut off.
                    cmd.CommandTimeout = 0

                    Using sdaAdapter As New SqlDataAdapter(cmd)
                        ' Fill names the columns from the AS aliases, so the report headings come
                        ' straight from the SQL text.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetPilingIssueReport: Error retrieving data from table ""PileInstallationRecord"": " & _
                                           ex.Message, ex)
        End Try

        Return dtTable

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Pile installation (turnover) summary: one row per installed scheduled pile whose number or
    ''' zone is LIKE strPileArea, of diameter strPileDiameter unless that is empty, first driven
    ''' between the two dates unless startDate is the default date. The column groups are fixed by
    ''' position: 0-1 pile, 2-3 pre-drill, 4-14 first drive, 15-24 first re-drive ("-RD"), 25-31
    ''' first splice, 32 on design. Tip Elevation and Plug RL come back empty (the export writes
    ''' them as formulas).
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Shared Function GetTurnoverSummaryReport(ByVal strPileArea As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable

        Dim strSQL As String
        Dim dtTable As New DataTable("PileSchedule")

        ' Each derived table numbers rows per pile with ROW_NUMBER and keeps RowIndex 1. That
        ' gives the earliest active installation as the first drive, the earliest active record
        ' numbered pile + "-RD" as the first re-drive, the latest active pre-drilling, and the
        ' earliest pipe extension with its welding. The first drive is an INNER JOIN, so scheduled
        ' piles without an active record are left out. The others are LEFT JOINs that leave NULLs
        ' when nothing matches, and none of them adds rows for a pile.
        Try
            ' Area is the pile number up to its first hyphen, found by reversing, turning hyphens
            ' into dots, taking PARSENAME part 1 and reversing back. "A1-023" becomes "320-1A",
            ' then "320.1A", then "1A", and finally "A1". A dot already in the number splits it as
            ' well, and text with more than four parts makes PARSENAME return NULL.
            strSQL = "SELECT REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) AS [Area], ps.[PileNumber] AS [Pile Number], " & _
                "CAST(predr.[CreatedDate] AS DATE) AS [Date Pre-drilled], predr.[ActualDepth] AS [Actual Pre-Drill Depth], " & _
                "pir.[PipeNumber] AS [Pipe Number], CAST(pir.[CreatedDate] AS DATE) AS [Date Installed], pir.[PipeLength] AS [Pitch L], " & _
                "pir.[DrivenLength] AS [Driven Length], pir.[FinalSetPer10Blows] AS [Final Set], pir.[HammerDrop] AS [Hammer Drop Height], " & _
                "pir.[RigPlantNumber] AS [Rig], pir.[PlatformRL] AS [Platform RL], '' AS [Tip Elevation], " & _
                "pir.[DepthToTopOfSoil] AS [Depth of Plug], '' AS [Plug RL], " & _
                "pir1.[PileNumber] AS [1st Re-Drive Pile Number], CAST(pir1.[CreatedDate] AS DATE) AS [1st Re-Drive Date], " & _
                "pir1.[PipeLength] AS [1st Re-Drive Pitch L], pir1.[DrivenLength] AS [1st Re-Drive Driven Length], " & _
                "pir1.[FinalSetPer10Blows] AS [1st Re-Drive Final Set], pir1.[HammerDrop] AS [1st Re-Drive Hammer Drop Height], " & _
                "pir1.[RigPlantNumber] AS [1st Re-Drive Rig], pir1.[DepthToTopOfSoil] AS [1st Re-Drive Depth of Plug], " & _
                "'' AS [1st Re-Drive Tip Elevation], pir1.[TerminationComment] AS [1st Re-Drive Termination Comments], " & _
                "pext1.[PileNumber] AS [1st Pile Number], CAST(pext1.[CreatedDate] AS DATE) AS [1st Ext Date], " & _
                "pext1.[Length] AS [1st Splice Length], pext1.[LengthTrimmedForWeldPrep] AS [1st Length Trimmed For Weld Prep], " & _
                "CAST(pext1.[StartDate] AS DATE) AS [1st Welded Date], pext1.[WelderName] AS [1st Welder Name], pext1.[WeldBatchNo] AS [1st Weld Batch No], " & _
                "ps.[PileDiameter] AS [Dia], ps.[WallThickness] AS [Wall Thickness], ps.[PileCutOffLevel] AS [Pile cut off level (m above Site Datum)], " & _
                "ps.[RequiredTopOfSoilPlug] AS [Required Top of Soil Plug], ps.[TipElevation] AS [Designed Tip Elevation], ps.[Length] " & _
                "FROM [PileSchedule] AS ps " & _
                "INNER JOIN (SELECT ROW_NUMBER() OVER (PARTITION BY [PileNumber] ORDER BY [CreatedDate] ASC) AS [RowIndex], [PileNumber], [PipeNumber], [CreatedDate], " & _
                "[PipeLength], [DrivenLength], [FinalSetPer10Blows], [HammerDrop], [RigPlantNumber], [PlatformRL], [DepthToTopOfSoil] " & _
                "FROM [PileInstallationRecord] WHERE [IsActive] = 1) AS pir ON pir.[PileNumber] = ps.[PileNumber] AND pir.[RowIndex] = 1 " & _
                "LEFT JOIN (SELECT ROW_NUMBER() OVER (PARTITION BY [PileNumber] ORDER BY [CreatedDate] ASC) AS [RowIndex], [PileNumber], [CreatedDate], " & _
                "[PipeLength], [DrivenLength], [FinalSetPer10Blows], [HammerDrop], [RigPlantNumber], [DepthToTopOfSoil], [TerminationComment] " & _
                "FROM [PileInstallationRecord] WHERE [IsActive] = 1) AS pir1 ON pir1.[PileNumber] = (ps.[PileNumber] + '-RD') AND pir1.[RowIndex] = 1 " & _
                "LEFT JOIN (SELECT ROW_NUMBER() OVER (PARTITION BY [PileNumber] ORDER BY [CreatedDate] DESC) AS [RowIndex], [PileNumber], [CreatedDate], [ActualDepth] " & _
                "FROM [PreDrilling] WHERE [IsActive] = 1) AS predr ON predr.[PileNumber] = ps.[PileNumber] AND predr.[RowIndex] = 1 " & _
                "LEFT JOIN (SELECT ROW_NUMBER() OVER (PARTITION BY px.[PileNumber] ORDER BY px.[CreatedDate] ASC) AS [RowIndex], px.[PileNumber], px.[CreatedDate], " & _
                "px.[Length], px.[LengthTrimmedForWeldPrep], weld.[StartDate], weld.[WelderName], weld.[WeldBatchNo] " & _
                "FROM [PipeExtension] AS px LEFT JOIN [Welding] AS weld ON px.[PipeExtensionID] = weld.[PipeExtensionID]) AS pext1 ON pext1.[PileNumber] = ps.[PileNumber] AND pext1.[RowIndex] = 1 " & _
                "WHERE ps.[IsActive] = 1 AND (ps.[PileNumber] LIKE @PileArea OR ps.[Zone] LIKE @PileArea)"
            ' Nothing counts as empty here as well. The test is on the schedule row, which every
            ' returned row has.
            If strPileDiameter <> "" Then strSQL &= " AND ps.[PileDiameter] = @PileDiameter"
            ' #12:00:00 AM# is the default value of a Date, equal to Date.MinValue, so an unset
            ' startDate skips the range and returns installed piles of any date. The range tests
            ' only the first drive: a pile first driven before startDate stays out even when its
            ' re-drive falls inside.
            If startDate <> #12:00:00 AM# Then strSQL &= " AND pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            ' ORDER BY may use the Area alias. Piles sort by area and then by pile number, and a
            ' NULL Area sorts first.
            strSQL &= " ORDER BY [Area], ps.[PileNumber]"

            Using cnn As New SqlConnection(g_strConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The same LIKE pattern rule applies as in the issue report, tested here
                    ' against the schedule's pile number and zone.
                    cmd.Parameters.Add("@PileArea", SqlDbType.NVarChar).Value = strPileArea
                    If strPileDiameter <> "" Then cmd.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    ' This test must match the one that adds the date clause. If the two drift
                    ' apart, the server reports an undeclared @StartDate.
                    If startDate <> #12:00:00 AM# Then
                        cmd.Parameters.Add("@StartDate", SqlDbType.DateTime).Value = startDate
                        cmd.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = endDate
                    End If
                    ' No time limit here either, for the same reason as in the issue report.
                    cmd.CommandTimeout = 0

                    Using sdaAdapter As New SqlDataAdapter(cmd)
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDBPileInstallationRecord.GetTurnoverSummaryReport: Error retrieving data from table ""PileSchedule"": " & _
                                           ex.Message, ex)
        End Try

        ' The column positions are what the column groups depend on, so a column added within the
        ' SELECT shifts every group after it.
        Return dtTable

    End Function

End Class

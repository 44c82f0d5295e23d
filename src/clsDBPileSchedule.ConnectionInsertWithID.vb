' Writes one pile record into the PileSchedule table through a caller-supplied SQL Server
' connection, with the row's GUID key chosen by the caller. Insert builds a single parameterized
' INSERT that names all 38 columns, binds each argument to its matching named parameter, and runs
' it once. Most string inputs and both optional dates become SQL NULL when Nothing, while the key
' and the active flag always carry a value. The connection is used but never opened, closed or
' disposed here, so the caller must open it first and keeps ownership of it. Failures other than a
' thread abort come back as an ApplicationException that names the method and table and keeps the
' original error inside.
Partial Friend NotInheritable Class clsDBPileSchedule

    ''' <summary>
    ''' Takes every column value as a separate argument, in the same order as the column list below.
    ''' Measurements and references arrive as strings and are bound exactly as passed, with no
    ''' parsing, rounding or unit handling, so a caller passing "610" for a diameter puts exactly
    ''' that text into the parameter. The connection must already be open. The command is given no
    ''' transaction, so it cannot run while the connection has a pending local transaction:
    ''' SqlClient rejects such a command when it executes.
    ''' </summary>
    Public Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal guidPileID As System.Guid, _
            ByVal strPileNumber As String, _
            ByVal strPredrillRequired As String, _
            ByVal strPredrillDepth As String, _
            ByVal strDrivingBands As String, _
            ByVal strFixedFreeHead As String, _
            ByVal strPileDiameter As String, _
            ByVal strWallThickness As String, _
            ByVal strEasting As String, _
            ByVal strNorthing As String, _
            ByVal strPilingPlatformLevel As String, _
            ByVal strPileCutOffLevel As String, _
            ByVal strPileEmbedment As String, _
            ByVal strLevelAtUnderside As String, _
            ByVal strCutOffLevelAbovePlatform As String, _
            ByVal strVolume As String, _
            ByVal strMinCoatingEmbedment As String, _
            ByVal strMinBaseOfCoatingLevel As String, _
            ByVal strTensionPlugLength As String, _
            ByVal strRequiredTopOfSoilPlug As String, _
            ByVal strTipElevation As String, _
            ByVal strLength As String, _
            ByVal strCoatingLength As String, _
            ByVal dtCreatedDate As Date?, _
            ByVal strZone As String, _
            ByVal strPileCapRef As String, _
            ByVal strNoOfPiles As String, _
            ByVal strPileReInfType As String, _
            ByVal strAssumedTopOfPileRL As String, _
            ByVal strProposedPitchedLength As String, _
            ByVal strPileToeRL As String, _
            ByVal strMaxTopPileRL As String, _
            ByVal strNewPileLength As String, _
            ByVal strPileLoad As String, _
            ByVal strTargetDepth As String, _
            ByVal strPileLayoutDrawing As String, _
            ByVal dtModifiedDate As Date?, _
            ByVal blnIsActive As Boolean)

        ' All work sits in one Try, so any failure reaches the same two handlers at the end,
        ' whether it happens while building the command or while executing it.
        Try

            ' Column names and @parameter names pair up by position in the two lists. Adding or
            ' removing a column therefore means editing both lists and adding or removing one
            ' matching Parameters.Add below. SqlClient binds parameters by name, so the Add calls
            ' need not follow this order. However, every @name used here must be added, or the
            ' server reports that parameter as not supplied.
            Dim strSQL As String = "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive]) VALUES (@PileID, @PileNumber, @PredrillRequired, @PredrillDepth, @DrivingBands, @FixedFreeHead, @PileDiameter, @WallThickness, @Easting, @Northing, @PilingPlatformLevel, @PileCutOffLevel, @PileEmbedment, @LevelAtUnderside, @CutOffLevelAbovePlatform, @Volume, @MinCoatingEmbedment, @MinBaseOfCoatingLevel, @TensionPlugLength, @RequiredTopOfSoilPlug, @TipElevation, @Length, @CoatingLength, @CreatedDate, @Zone, @PileCapRef, @NoOfPiles, @PileReInfType, @AssumedTopOfPileRL, @ProposedPitchedLength, @PileToeRL, @MaxTopPileRL, @NewPileLength, @PileLoad, @TargetDepth, @PileLayoutDrawing, @ModifiedDate, @IsActive)"

            ' Using disposes the command when the block ends, on success or on exception. The
            ' connection passed in is only borrowed and stays in whatever state the caller left
            ' it.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                With scCommand

                    ' The key is chosen by the caller rather than generated by the database, so
                    ' the caller already knows the new row's ID. A Guid is a value type and can
                    ' never be Nothing, so unlike the strings it needs no NULL branch.
                    .Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID

                    ' Each optional string follows the same pattern. ADO.NET treats a parameter
                    ' whose Value is Nothing as not supplied, so Nothing is replaced by
                    ' DBNull.Value to send an explicit SQL NULL. Only Nothing takes this branch; a
                    ' zero-length string is sent as text, not NULL.
                    If strPileNumber Is Nothing Then

                        .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber

                    End If

                    If strPredrillRequired Is Nothing Then

                        .Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired

                    End If

                    If strPredrillDepth Is Nothing Then

                        .Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth

                    End If

                    If strDrivingBands Is Nothing Then

                        .Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands

                    End If

                    If strFixedFreeHead Is Nothing Then

                        .Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead

                    End If

                    ' Numeric quantities such as diameter and wall thickness are still bound as
                    ' NVarChar. Their text passes through unchanged, and any conversion to a
                    ' number is left to the server or to whoever reads the row.
                    If strPileDiameter Is Nothing Then

                        .Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter

                    End If

                    If strWallThickness Is Nothing Then

                        .Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness

                    End If

                    ' Easting and Northing are bound as two independent parameters. Nothing here
                    ' requires both to be present together, so one can be NULL while the other has
                    ' a value.
                    If strEasting Is Nothing Then

                        .Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting

                    End If

                    If strNorthing Is Nothing Then

                        .Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing

                    End If

                    If strPilingPlatformLevel Is Nothing Then

                        .Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel

                    End If

                    If strPileCutOffLevel Is Nothing Then

                        .Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel

                    End If

                    If strPileEmbedment Is Nothing Then

                        .Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment

                    End If

                    If strLevelAtUnderside Is Nothing Then

                        .Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside

                    End If

                    If strCutOffLevelAbovePlatform Is Nothing Then

                        .Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform

                    End If

                    If strVolume Is Nothing Then

                        .Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume

                    End If

                    If strMinCoatingEmbedment Is Nothing Then

                        .Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment

                    End If

                    If strMinBaseOfCoatingLevel Is Nothing Then

                        .Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel

                    End If

                    If strTensionPlugLength Is Nothing Then

                        .Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength

                    End If

                    If strRequiredTopOfSoilPlug Is Nothing Then

                        .Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug

                    End If

                    If strTipElevation Is Nothing Then

                        .Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation

                    End If

                    If strLength Is Nothing Then

                        .Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength

                    End If

                    If strCoatingLength Is Nothing Then

                        .Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength

                    End If

                    ' dtCreatedDate is a Nullable(Of Date). Is Nothing is true when it holds no
                    ' value, which gives SQL NULL; otherwise its Date is boxed into the parameter
                    ' and sent as DateTime. A value below the range that SQL Server's datetime
                    ' accepts, such as Date.MinValue, makes execution fail and ends up in the
                    ' ApplicationException below.
                    If dtCreatedDate Is Nothing Then

                        .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value

                    Else

                        .Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate

                    End If

                    .Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                    If strPileCapRef Is Nothing Then

                        .Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef

                    End If

                    If strNoOfPiles Is Nothing Then

                        .Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles

                    End If

                    If strPileReInfType Is Nothing Then

                        .Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType

                    End If

                    If strAssumedTopOfPileRL Is Nothing Then

                        .Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL

                    End If

                    If strProposedPitchedLength Is Nothing Then

                        .Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength

                    End If

                    If strPileToeRL Is Nothing Then

                        .Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL

                    End If

                    If strMaxTopPileRL Is Nothing Then

                        .Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL

                    End If

                    If strNewPileLength Is Nothing Then

                        .Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength

                    End If

                    If strPileLoad Is Nothing Then

                        .Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad

                    End If

                    If strTargetDepth Is Nothing Then

                        .Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth

                    End If

                    If strPileLayoutDrawing Is Nothing Then

                        .Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value

                    Else

                        .Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing

                    End If

                    ' Uses the same nullable-date handling as CreatedDate. The two dates are
                    ' independent, and nothing here fills either from the clock, so a caller that
                    ' wants timestamps must pass them in.
                    If dtModifiedDate Is Nothing Then

                        .Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value

                    Else

                        .Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate

                    End If

                    ' A Boolean maps to a Bit parameter and always has a value, so this method
                    ' never writes NULL to IsActive: True is stored as 1 and False as 0.
                    .Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' Runs the insert once. The affected-row count it returns is not read, so
                    ' success is signalled only by the absence of an exception.
                    .ExecuteNonQuery()

                End With

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A ThreadAbortException is rethrown unchanged, and Throw keeps its stack trace. This
            ' stops the general handler below from disguising an aborting thread as a data error.
            Throw

        Catch ex As Exception

            ' Every other failure is wrapped in an ApplicationException, such as a closed
            ' connection, a value the column rejects or a constraint violation. Its message
            ' prefixes the method and table name to the original text. The original exception
            ' stays available as InnerException for callers that need the SqlException details.
            Throw New ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & ex.Message, ex)

        End Try

    End Sub

End Class

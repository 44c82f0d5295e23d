' Inserts one new row into the PileSchedule table as part of a transaction the caller supplies,
' and returns the primary key generated for it. The function builds a single parameterized INSERT,
' creates a new Guid for PileID on the client, and binds every argument to a named parameter,
' turning Nothing into a database NULL. It then executes the statement on the given connection and
' transaction. The caller owns both: the connection must already be open, the transaction must
' belong to it, and committing or rolling back is left to the caller. Any failure other than a
' thread abort comes back as an ApplicationException wrapping the original error.
Partial Friend NotInheritable Class clsDBPileSchedule

    ''' <summary>
    ''' Inserts record to table "PileSchedule"
    ''' </summary>
    ''' <param name="scConnection">Open connection to the database</param>
    ''' <param name="stTransaction">SqlTransaction that the insert is part of</param>
    ''' <param name="strPileNumber">Value for table field</param>
    ''' <param name="strPredrillRequired">Value for table field</param>
    ''' <param name="strPredrillDepth">Value for table field</param>
    ''' <param name="strDrivingBands">Value for table field</param>
    ''' <param name="strFixedFreeHead">Value for table field</param>
    ''' <param name="strPileDiameter">Value for table field</param>
    ''' <param name="strWallThickness">Value for table field</param>
    ''' <param name="strEasting">Value for table field</param>
    ''' <param name="strNorthing">Value for table field</param>
    ''' <param name="strPilingPlatformLevel">Value for table field</param>
    ''' <param name="strPileCutOffLevel">Value for table field</param>
    ''' <param name="strPileEmbedment">Value for table field</param>
    ''' <param name="strLevelAtUnderside">Value for table field</param>
    ''' <param name="strCutOffLevelAbovePlatform">Value for table field</param>
    ''' <param name="strVolume">Value for table field</param>
    ''' <param name="strMinCoatingEmbedment">Value for table field</param>
    ''' <param name="strMinBaseOfCoatingLevel">Value for table field</param>
    ''' <param name="strTensionPlugLength">Value for table field</param>
    ''' <param name="strRequiredTopOfSoilPlug">Value for table field</param>
    ''' <param name="strTipElevation">Value for table field</param>
    ''' <param name="strLength">Value for table field</param>
    ''' <param name="strCoatingLength">Value for table field</param>
    ''' <param name="dtCreatedDate">Value for table field</param>
    ''' <param name="strZone">Value for table field</param>
    ''' <param name="strPileCapRef">Value for table field</param>
    ''' <param name="strNoOfPiles">Value for table field</param>
    ''' <param name="strPileReInfType">Value for table field</param>
    ''' <param name="strAssumedTopOfPileRL">Value for table field</param>
    ''' <param name="strProposedPitchedLength">Value for table field</param>
    ''' <param name="strPileToeRL">Value for table field</param>
    ''' <param name="strMaxTopPileRL">Value for table field</param>
    ''' <param name="strNewPileLength">Value for table field</param>
    ''' <param name="strPileLoad">Value for table field</param>
    ''' <param name="strTargetDepth">Value for table field</param>
    ''' <param name="strPileLayoutDrawing">Value for table field</param>
    ''' <param name="dtModifiedDate">Value for table field</param>
    ''' <param name="blnIsActive">Value for table field</param>
    ''' <returns>Value for Primary Key field</returns>
    ''' <remarks>Throws Exception on error</remarks>
    Public Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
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
            ByVal blnIsActive As Boolean) As Guid
        ' Create Instance of Command Object
        Dim guidPileID As Guid
        ' The Try covers building the SQL, binding parameters and executing, so an error at any of
        ' those steps reaches the catch blocks below and the Return is skipped.
        Try
            ' The column list and the VALUES list must stay the same length and in the same order,
            ' 38 entries each, because SQL Server pairs them by position. Each @name in the text
            ' must match a parameter added below by name; the order of the Add calls does not
            ' matter. The square brackets quote identifiers, so names such as Length and Zone are
            ' read as column names.
            Dim strSQL As String = "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PredrillRequired], " & _
                    "[PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], " & _
                    "[Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], " & _
                    "[Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], " & _
                    "[PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], " & _
                    "[ModifiedDate], [IsActive]) " & _
                    "VALUES (@PileID, @PileNumber, @PredrillRequired, @PredrillDepth, @DrivingBands, @FixedFreeHead, " & _
                    "@PileDiameter, @WallThickness, @Easting, @Northing, @PilingPlatformLevel, @PileCutOffLevel, " & _
                    "@PileEmbedment, @LevelAtUnderside, @CutOffLevelAbovePlatform, @Volume, @MinCoatingEmbedment, " & _
                    "@MinBaseOfCoatingLevel, @TensionPlugLength, @RequiredTopOfSoilPlug, @TipElevation, @Length, " & _
                    "@CoatingLength, @CreatedDate, @Zone, @PileCapRef, @NoOfPiles, @PileReInfType, @AssumedTopOfPileRL, " & _
                    "@ProposedPitchedLength, @PileToeRL, @MaxTopPileRL, @NewPileLength, @PileLoad, @TargetDepth, " & _
                    "@PileLayoutDrawing, @ModifiedDate, @IsActive)"

            ' The key is created here rather than by the database, so the method can return it
            ' without an OUTPUT clause or a second query. The same value is bound to @PileID and
            ' returned at the end.
            guidPileID = Guid.NewGuid
            ' The transaction must be passed to the command. SqlClient refuses to execute a
            ' command without its Transaction set on a connection that has a pending local
            ' transaction. Using disposes only the command; the connection stays open for the
            ' caller's next statement in the same transaction.
            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Add Parameters to Command Object
                cmCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID

                ' The guard tests only for Nothing, so an empty string is not treated as missing.
                ' For example, "" is stored as an empty string, while Nothing is stored as NULL.
                If strPileNumber Is Nothing Then
                    ' DBNull.Value is needed because SqlClient treats a parameter whose Value is
                    ' Nothing as not supplied. The statement would then fail, because it names
                    ' @PileNumber without a value for it.
                    cmCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' The string is stored exactly as given, with no trimming or validation. No
                    ' Size is set on the NVarChar parameter, so SqlClient infers the length from
                    ' the value; a value longer than the column allows makes the insert fail and
                    ' lands in the catch.
                    cmCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' This flag is taken as free text like every other string field, so whatever
                ' wording the caller uses is stored unchanged; nothing here restricts it to a
                ' fixed set of values.
                If strPredrillRequired Is Nothing Then
                    cmCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                End If

                If strPredrillDepth Is Nothing Then
                    cmCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                End If

                If strDrivingBands Is Nothing Then
                    cmCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                End If

                If strFixedFreeHead Is Nothing Then
                    cmCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                End If

                ' Measurements such as diameter and wall thickness are bound as NVarChar strings,
                ' not numbers, and are never parsed here. For example, "0.9" and "0,9" are both
                ' stored verbatim, so any number formatting or culture handling is the caller's
                ' job.
                If strPileDiameter Is Nothing Then
                    cmCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If

                If strWallThickness Is Nothing Then
                    cmCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                End If

                ' Coordinates are also stored as text exactly as passed, so no precision is lost
                ' or added by this method.
                If strEasting Is Nothing Then
                    cmCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                End If

                If strNorthing Is Nothing Then
                    cmCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                End If

                If strPilingPlatformLevel Is Nothing Then
                    cmCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                End If

                If strPileCutOffLevel Is Nothing Then
                    cmCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                End If

                If strPileEmbedment Is Nothing Then
                    cmCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                End If

                If strLevelAtUnderside Is Nothing Then
                    cmCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                End If

                If strCutOffLevelAbovePlatform Is Nothing Then
                    cmCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If

                ' Volume follows the same text-as-given rule. Any figure the caller computed
                ' elsewhere is stored in whatever string form it arrives.
                If strVolume Is Nothing Then
                    cmCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                End If

                If strMinCoatingEmbedment Is Nothing Then
                    cmCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                End If

                If strMinBaseOfCoatingLevel Is Nothing Then
                    cmCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                End If

                If strTensionPlugLength Is Nothing Then
                    cmCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                End If

                If strRequiredTopOfSoilPlug Is Nothing Then
                    cmCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                End If

                If strTipElevation Is Nothing Then
                    cmCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                End If

                If strLength Is Nothing Then
                    cmCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If

                If strCoatingLength Is Nothing Then
                    cmCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                End If

                ' dtCreatedDate is a Nullable(Of Date). Is Nothing is True when it has no value,
                ' and that case is sent as NULL.
                If dtCreatedDate Is Nothing Then
                    cmCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' Assigning the nullable boxes its underlying Date, so the parameter receives
                    ' a plain DateTime. SqlDbType.DateTime has a narrower range than .NET Date. A
                    ' value below that range, such as Date.MinValue (the default of an unset
                    ' Date), is rejected when the command executes and ends in the
                    ' ApplicationException below.
                    cmCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                cmCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                ' PileCapRef through PileLayoutDrawing use the same pattern as PileNumber: Nothing
                ' becomes NULL, and any other string, including an empty one, is stored unchanged.
                If strPileCapRef Is Nothing Then
                    cmCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                End If

                ' The pile count is passed and stored as a string, so "4" and "04" are kept as
                ' distinct text values.
                If strNoOfPiles Is Nothing Then
                    cmCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                End If

                If strPileReInfType Is Nothing Then
                    cmCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                End If

                If strAssumedTopOfPileRL Is Nothing Then
                    cmCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                End If

                If strProposedPitchedLength Is Nothing Then
                    cmCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                End If

                ' Reduced levels such as the toe and maximum top level are stored as text too. No
                ' comparison between them, such as toe below top, is made here.
                If strPileToeRL Is Nothing Then
                    cmCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                End If

                If strMaxTopPileRL Is Nothing Then
                    cmCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                End If

                If strNewPileLength Is Nothing Then
                    cmCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                End If

                If strPileLoad Is Nothing Then
                    cmCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                End If

                If strTargetDepth Is Nothing Then
                    cmCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If

                ' The drawing reference is stored as text in the same way as the other string
                ' fields.
                If strPileLayoutDrawing Is Nothing Then
                    cmCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                End If

                ' The method does not stamp either date with the current time. CreatedDate and
                ' ModifiedDate are whatever the caller passes, or NULL when they have no value.
                If dtModifiedDate Is Nothing Then
                    cmCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' This binds the same way as CreatedDate, with the same DateTime range limit
                    ' applied when the command executes.
                    cmCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Boolean is not nullable, so no DBNull branch is needed. True is sent as bit 1
                ' and False as bit 0. ExecuteNonQuery follows once every parameter is bound.
                cmCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute Query
                cmCommand.ExecuteNonQuery()
            End Using
        Catch exThreadEx As Threading.ThreadAbortException
            ' This clause must stay above the general Exception clause because Visual Basic uses
            ' the first Catch that matches. A bare Throw rethrows the abort unchanged with its
            ' original stack, instead of wrapping it as an ApplicationException below.
            Throw
        Catch ex As Exception
            ' The method name and table are prefixed to the original message, and the original
            ' exception is kept as InnerException. For example, a duplicate-key or constraint
            ' error from SQL Server surfaces as an ApplicationException whose InnerException is
            ' the SqlException with its error number. The transaction is not rolled back here; the
            ' caller must do that.
            Throw New ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & ex.Message, ex)
        End Try
        ' Reached only after ExecuteNonQuery succeeds. The returned Guid identifies a row that
        ' other connections can see only once the caller commits the transaction.
        Return guidPileID
    End Function

End Class

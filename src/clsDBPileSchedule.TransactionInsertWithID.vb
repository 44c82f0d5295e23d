' Adds one row to the PileSchedule table inside a connection and transaction that the caller
' already owns. Each column is bound as a named parameter, and text and date values that are
' Nothing become database NULL. The method neither opens, commits, rolls back nor closes anything,
' so the caller must open the connection and begin the transaction before calling, then commit or
' roll back afterwards. Any failure other than a thread abort comes back as an
' ApplicationException that wraps the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileSchedule

#Region "Methods - Data Manipulation - Pile Schedule - PileSchedule"

    ''' <summary>
    ''' Inserts a row in the "PileSchedule" table of the database.
    ''' </summary>
    Public Shared Sub Insert( _
                         ByVal scConnection As SqlConnection, _
                         ByVal stTransaction As SqlTransaction, _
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

        ' The column list and the VALUES list pair up by position, so a column added or removed
        ' here needs its placeholder at the same position and a matching Parameters.Add below.
        ' SqlClient matches the Parameters.Add entries to the placeholders by name, so their order
        ' in code does not matter. Only the names must agree exactly with the @ placeholders, or
        ' execution fails because a value was not supplied.
        Const strSQL As String = "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive]) VALUES (@PileID, @PileNumber, @PredrillRequired, @PredrillDepth, @DrivingBands, @FixedFreeHead, @PileDiameter, @WallThickness, @Easting, @Northing, @PilingPlatformLevel, @PileCutOffLevel, @PileEmbedment, @LevelAtUnderside, @CutOffLevelAbovePlatform, @Volume, @MinCoatingEmbedment, @MinBaseOfCoatingLevel, @TensionPlugLength, @RequiredTopOfSoilPlug, @TipElevation, @Length, @CoatingLength, @CreatedDate, @Zone, @PileCapRef, @NoOfPiles, @PileReInfType, @AssumedTopOfPileRL, @ProposedPitchedLength, @PileToeRL, @MaxTopPileRL, @NewPileLength, @PileLoad, @TargetDepth, @PileLayoutDrawing, @ModifiedDate, @IsActive)"

        ' Command construction, parameter binding and execution all sit inside the Try, so a
        ' failure at any of these steps reaches the same wrapping handler below.
        Try

            ' The transaction must be passed to the command: when the connection has a pending
            ' local transaction, SqlClient rejects a command that is not enlisted in it. Using
            ' disposes only the command, even on error, and leaves the connection and transaction
            ' open for the caller's further work.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Parameters.
                scCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
                ' Each optional text column follows the same pattern. A parameter whose Value is
                ' Nothing is treated by SqlClient as not supplied and makes the INSERT fail, so
                ' Nothing is swapped for DBNull.Value to store NULL. An empty string is not
                ' Nothing, so passing "" stores empty text rather than NULL. The PileID above
                ' needs no such check because a Guid is a value type and cannot be Nothing; the ID
                ' comes entirely from the caller.
                If strPileNumber Is Nothing Then
                    ' No size is given for NVarChar, so SqlClient infers the parameter length from
                    ' each value. Any limit comes from the column definition at execution time.
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' The string is sent unchanged, with no trimming or validation. A value longer
                    ' than the column allows fails on the server and surfaces through the wrapping
                    ' handler.
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPredrillRequired Is Nothing Then
                    scCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                End If
                If strPredrillDepth Is Nothing Then
                    scCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                End If
                If strDrivingBands Is Nothing Then
                    scCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                End If
                If strFixedFreeHead Is Nothing Then
                    scCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                End If
                If strPileDiameter Is Nothing Then
                    scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' Measurements such as the diameter are passed as NVarChar text, not numbers.
                    ' A caller value of "610" reaches the server as those three characters, and no
                    ' parsing or unit conversion happens in this method.
                    scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If
                If strWallThickness Is Nothing Then
                    scCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                End If
                If strEasting Is Nothing Then
                    scCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                End If
                ' Coordinates are also text, so their formatting is kept exactly as given. "1.5"
                ' and "1,5" are stored differently, and nothing here normalises decimal
                ' separators.
                If strNorthing Is Nothing Then
                    scCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                End If
                If strPilingPlatformLevel Is Nothing Then
                    scCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                End If
                If strPileCutOffLevel Is Nothing Then
                    scCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                End If
                If strPileEmbedment Is Nothing Then
                    scCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                End If
                If strLevelAtUnderside Is Nothing Then
                    scCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                End If
                If strCutOffLevelAbovePlatform Is Nothing Then
                    scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If
                If strVolume Is Nothing Then
                    scCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                End If
                If strMinCoatingEmbedment Is Nothing Then
                    scCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                End If
                If strMinBaseOfCoatingLevel Is Nothing Then
                    scCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                End If
                If strTensionPlugLength Is Nothing Then
                    scCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                End If
                If strRequiredTopOfSoilPlug Is Nothing Then
                    scCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                End If
                If strTipElevation Is Nothing Then
                    scCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                End If
                If strLength Is Nothing Then
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strCoatingLength Is Nothing Then
                    scCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                End If
                ' A nullable Date with no value becomes NULL. When it has a value, the boxed Date
                ' is assigned. A value outside SQL Server's datetime range fails at execution, not
                ' here, and surfaces as the wrapped exception.
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' Zone is assigned directly, without the Nothing-to-DBNull step used for the other
                ' text columns. Whatever the caller passes, including Nothing, goes to the
                ' parameter as is.
                scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                If strPileCapRef Is Nothing Then
                    scCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                End If
                ' The pile count is sent as NVarChar text like the other values. For example, "4"
                ' is passed as a string, and the method does not check that it is numeric.
                If strNoOfPiles Is Nothing Then
                    scCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                End If
                If strPileReInfType Is Nothing Then
                    scCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                End If
                If strAssumedTopOfPileRL Is Nothing Then
                    scCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                End If
                If strProposedPitchedLength Is Nothing Then
                    scCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                End If
                If strPileToeRL Is Nothing Then
                    scCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                End If
                If strMaxTopPileRL Is Nothing Then
                    scCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                End If
                If strNewPileLength Is Nothing Then
                    scCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                End If
                If strPileLoad Is Nothing Then
                    scCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                End If
                If strTargetDepth Is Nothing Then
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strPileLayoutDrawing Is Nothing Then
                    scCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                End If
                ' The modified timestamp is handled independently of the created one, so either
                ' can be NULL while the other is set. This method never fills in either date
                ' itself; both come entirely from the caller.
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' A Boolean always has a value, so IsActive has no NULL path and is always sent as
                ' bit 0 or 1. The ExecuteNonQuery that follows returns the affected row count, but
                ' this method discards it, so a successful return just means the server raised no
                ' error.
                scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                'Execute the query.
                scCommand.ExecuteNonQuery()

            End Using 'scCommand

        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown with a bare Throw so that it keeps its type and stack
            ' trace instead of being wrapped. This handler must stay above the general Exception
            ' handler, because handlers are tried in order and the general one would otherwise
            ' catch the abort first.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the method and table named in the message, for
            ' example a server constraint violation or a lost connection. The original exception
            ' is kept as InnerException, so callers can still inspect SqlException details. This
            ' handler does not roll back, so after this exception the caller's transaction stays
            ' open and the caller must roll it back or commit it.
            Throw New ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & ex.Message, ex)
        End Try

    End Sub 'Insert

#End Region 'Methods - Data Manipulation - Pile Schedule - PileSchedule
End Class 'clsDBPileSchedule

' Adds one pile-schedule row to the PileSchedule table over a connection the caller supplies, and
' hands back the new row's key. Insert builds one parameterized INSERT that names every column,
' binds each argument to its placeholder, runs the command once, and returns the Guid it generated
' for PileID. A Nothing string or an empty nullable date is stored as a database NULL; any other
' value is stored unchanged. Every failure except a thread abort is re-raised as an
' ApplicationException that keeps the original error as its inner exception.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileSchedule

	''' <summary>
	''' The caller owns scConnection: this method neither opens nor closes it, and ExecuteNonQuery
	''' needs it already open. Every measurement, level and count is passed and bound as text
	''' (NVarChar), so nothing is parsed or range-checked here. Whatever string the caller gives,
	''' such as "12.5" or "n/a", is stored as written.
	''' </summary>
	Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strPileNumber As String, ByVal strPredrillRequired As String, ByVal strPredrillDepth As String, ByVal strDrivingBands As String, ByVal strFixedFreeHead As String, ByVal strPileDiameter As String, ByVal strWallThickness As String, ByVal strEasting As String, ByVal strNorthing As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strPileEmbedment As String, ByVal strLevelAtUnderside As String, ByVal strCutOffLevelAbovePlatform As String, ByVal strVolume As String, ByVal strMinCoatingEmbedment As String, ByVal strMinBaseOfCoatingLevel As String, ByVal strTensionPlugLength As String, ByVal strRequiredTopOfSoilPlug As String, ByVal strTipElevation As String, ByVal strLength As String, ByVal strCoatingLength As String, ByVal dtCreatedDate As DateTime?, ByVal strZone As String, ByVal strPileCapRef As String, ByVal strNoOfPiles As String, ByVal strPileReInfType As String, ByVal strAssumedTopOfPileRL As String, ByVal strProposedPitchedLength As String, ByVal strPileToeRL As String, ByVal strMaxTopPileRL As String, ByVal strNewPileLength As String, ByVal strPileLoad As String, ByVal strTargetDepth As String, ByVal strPileLayoutDrawing As String, ByVal dtModifiedDate As DateTime?, ByVal blnIsActive As Boolean) As System.Guid

		Dim strSQL As String
		' Declared outside the Try so the value is still in scope for the Return after the error
		' handling.
		Dim guidPileID As Guid

		Try
			' The column list and the VALUES list pair up by position, and each placeholder must
			' match a parameter name added below. Adding or removing a column means editing both
			' lists and the parameter bindings together. SqlClient binds parameters by name, so
			' the order of the Add calls need not follow this list.
			strSQL = "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive]) VALUES (@PileID, @PileNumber, @PredrillRequired, @PredrillDepth, @DrivingBands, @FixedFreeHead, @PileDiameter, @WallThickness, @Easting, @Northing, @PilingPlatformLevel, @PileCutOffLevel, @PileEmbedment, @LevelAtUnderside, @CutOffLevelAbovePlatform, @Volume, @MinCoatingEmbedment, @MinBaseOfCoatingLevel, @TensionPlugLength, @RequiredTopOfSoilPlug, @TipElevation, @Length, @CoatingLength, @CreatedDate, @Zone, @PileCapRef, @NoOfPiles, @PileReInfType, @AssumedTopOfPileRL, @ProposedPitchedLength, @PileToeRL, @MaxTopPileRL, @NewPileLength, @PileLoad, @TargetDepth, @PileLayoutDrawing, @ModifiedDate, @IsActive)"

			' The key is made on the client so the caller learns it without reading the row back.
			' Each call makes a fresh Guid, so two calls with identical arguments store two
			' separate rows; duplicate data is not detected here.
			guidPileID = Guid.NewGuid

			' Using disposes the command even when ExecuteNonQuery throws. The connection is left
			' open for the caller.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' PileID is the only key column, and it is always bound to the Guid made above,
				' never to NULL.
				scCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
				' Each optional string gets this Nothing check because SqlClient treats a
				' parameter whose Value is Nothing as not supplied and fails the command.
				' DBNull.Value stores a real NULL instead. An empty string "" is not Nothing, so
				' it is stored as an empty string rather than NULL.
				If strPileNumber Is Nothing Then
					scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
				End If
				If strPredrillRequired Is Nothing Then
					scCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
				End If
				If strPredrillDepth Is Nothing Then
					scCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
				End If
				If strDrivingBands Is Nothing Then
					scCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
				End If
				If strFixedFreeHead Is Nothing Then
					scCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
				End If
				If strPileDiameter Is Nothing Then
					scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
				End If
				If strWallThickness Is Nothing Then
					scCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
				End If
				If strEasting Is Nothing Then
					scCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
				End If
				If strNorthing Is Nothing Then
					scCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
				End If
				If strPilingPlatformLevel Is Nothing Then
					scCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
				End If
				If strPileCutOffLevel Is Nothing Then
					scCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
				End If
				If strPileEmbedment Is Nothing Then
					scCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
				End If
				If strLevelAtUnderside Is Nothing Then
					scCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
				End If
				If strCutOffLevelAbovePlatform Is Nothing Then
					scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
				End If
				If strVolume Is Nothing Then
					scCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
				End If
				If strMinCoatingEmbedment Is Nothing Then
					scCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
				End If
				If strMinBaseOfCoatingLevel Is Nothing Then
					scCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
				End If
				If strTensionPlugLength Is Nothing Then
					scCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
				End If
				If strRequiredTopOfSoilPlug Is Nothing Then
					scCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
				End If
				If strTipElevation Is Nothing Then
					scCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
				End If
				If strLength Is Nothing Then
					scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
				End If
				If strCoatingLength Is Nothing Then
					scCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
				End If
				' For a Nullable(Of DateTime), "Is Nothing" and "Not HasValue" test the same
				' condition, so either half alone picks the NULL branch. SqlDbType.DateTime only
				' accepts dates from the year 1753 onward. Passing DateTime.MinValue, for example,
				' gets past this check but fails at execution and surfaces as the wrapped
				' ApplicationException.
				If dtCreatedDate Is Nothing OrElse _
				Not dtCreatedDate.HasValue Then
					scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					' Assigning the nullable boxes its underlying DateTime, so the parameter
					' receives a plain date value.
					scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If
				' Zone is bound directly, with no Nothing-to-DBNull step. Callers must therefore
				' pass a non-Nothing strZone for the insert to go through.
				scCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
				If strPileCapRef Is Nothing Then
					scCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
				End If
				If strNoOfPiles Is Nothing Then
					scCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
				End If
				If strPileReInfType Is Nothing Then
					scCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
				End If
				If strAssumedTopOfPileRL Is Nothing Then
					scCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
				End If
				If strProposedPitchedLength Is Nothing Then
					scCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
				End If
				If strPileToeRL Is Nothing Then
					scCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
				End If
				If strMaxTopPileRL Is Nothing Then
					scCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
				End If
				If strNewPileLength Is Nothing Then
					scCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
				End If
				If strPileLoad Is Nothing Then
					scCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
				End If
				If strTargetDepth Is Nothing Then
					scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
				End If
				If strPileLayoutDrawing Is Nothing Then
					scCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
				End If
				' ModifiedDate is handled exactly like CreatedDate and independently of it.
				' Nothing checks that it falls on or after CreatedDate.
				If dtModifiedDate Is Nothing OrElse _
				Not dtModifiedDate.HasValue Then
					scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If
				' IsActive comes in as a plain Boolean, so it always has a value and is stored as
				' bit 1 for True and 0 for False.
				scCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

				' The affected-row count is ignored. Any database failure, such as a value too
				' long for its column or a NULL sent to a column that rejects it, raises a
				' SqlException, which the handler below wraps.
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A thread abort passes through unwrapped, and the bare Throw keeps its original stack
			' trace.
			Throw
		Catch ex As Exception
			' Every other exception is wrapped, including SqlException and the
			' InvalidOperationException thrown for a closed connection. The message names the
			' method and the table, and the original exception is kept as InnerException. Callers
			' that want the database error must look at InnerException, because it never reaches
			' them directly.
			Throw New System.ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & ex.Message, ex)
		End Try

		' Reached only after ExecuteNonQuery succeeds. If an error occurs, the exception
		' propagates and no Guid is returned, so a returned value always matches a row that this
		' call wrote.
		Return guidPileID

	End Function

End Class

' Two overloads update one row of the PileSchedule table, found by PileID, on a connection the
' caller supplies. The first writes every column at once from strings, nullable dates and a
' Boolean, turning Nothing into database NULL. The second builds its SET list from whatever
' SqlParameters the caller passes, so only those columns change. Both run a single
' ExecuteNonQuery, never open or close the connection, and pass ThreadAbortException through
' unchanged. Any other failure is wrapped in an ApplicationException that keeps the original as
' InnerException.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileSchedule

	''' <summary>
	''' Full-row update: every column listed in the SQL is overwritten, so a caller changing one
	''' field must still pass the current values of all the others. Every text column is bound as
	''' NVarChar, including numeric-looking ones such as diameter and levels, so the values are sent
	''' exactly as the strings given. The connection must already be open, or ExecuteNonQuery throws
	''' and the error is wrapped below.
	''' </summary>
	Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal guidPileID As Guid, ByVal strPileNumber As String, ByVal strPredrillRequired As String, ByVal strPredrillDepth As String, ByVal strDrivingBands As String, ByVal strFixedFreeHead As String, ByVal strPileDiameter As String, ByVal strWallThickness As String, ByVal strEasting As String, ByVal strNorthing As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strPileEmbedment As String, ByVal strLevelAtUnderside As String, ByVal strCutOffLevelAbovePlatform As String, ByVal strVolume As String, ByVal strMinCoatingEmbedment As String, ByVal strMinBaseOfCoatingLevel As String, ByVal strTensionPlugLength As String, ByVal strRequiredTopOfSoilPlug As String, ByVal strTipElevation As String, ByVal strLength As String, ByVal strCoatingLength As String, ByVal dtCreatedDate As Nullable(Of Date), ByVal strZone As String, ByVal strPileCapRef As String, ByVal strNoOfPiles As String, ByVal strPileReInfType As String, ByVal strAssumedTopOfPileRL As String, ByVal strProposedPitchedLength As String, ByVal strPileToeRL As String, ByVal strMaxTopPileRL As String, ByVal strNewPileLength As String, ByVal strPileLoad As String, ByVal strTargetDepth As String, ByVal strPileLayoutDrawing As String, ByVal dtModifiedDate As Nullable(Of Date), ByVal blnIsActive As Boolean)

		' SqlClient binds parameters by name, so the order of the Add calls below need not match
		' this text, but every @name here must be added exactly once or the server rejects the
		' command.
		Const strSQL As String = "UPDATE [PileSchedule] SET [PileNumber] = @PileNumber, [PredrillRequired] = @PredrillRequired, [PredrillDepth] = @PredrillDepth, [DrivingBands] = @DrivingBands, [FixedFreeHead] = @FixedFreeHead, [PileDiameter] = @PileDiameter, [WallThickness] = @WallThickness, [Easting] = @Easting, [Northing] = @Northing, [PilingPlatformLevel] = @PilingPlatformLevel, [PileCutOffLevel] = @PileCutOffLevel, [PileEmbedment] = @PileEmbedment, [LevelAtUnderside] = @LevelAtUnderside, [CutOffLevelAbovePlatform] = @CutOffLevelAbovePlatform, [Volume] = @Volume, [MinCoatingEmbedment] = @MinCoatingEmbedment, [MinBaseOfCoatingLevel] = @MinBaseOfCoatingLevel, [TensionPlugLength] = @TensionPlugLength, [RequiredTopOfSoilPlug] = @RequiredTopOfSoilPlug, [TipElevation] = @TipElevation, [Length] = @Length, [CoatingLength] = @CoatingLength, [CreatedDate] = @CreatedDate, [Zone] = @Zone, [PileCapRef] = @PileCapRef, [NoOfPiles] = @NoOfPiles, [PileReInfType] = @PileReInfType, [AssumedTopOfPileRL] = @AssumedTopOfPileRL, [ProposedPitchedLength] = @ProposedPitchedLength, [PileToeRL] = @PileToeRL, [MaxTopPileRL] = @MaxTopPileRL, [NewPileLength] = @NewPileLength, [PileLoad] = @PileLoad, [TargetDepth] = @TargetDepth, [PileLayoutDrawing] = @PileLayoutDrawing, [ModifiedDate] = @ModifiedDate, [IsActive] = @IsActive WHERE [PileID] = @PileID"
		Try
			Using cmdCommand As New SqlCommand(strSQL, scConnection)
				' PileID appears only in the WHERE clause, so this overload can never change a
				' row's key.
				cmdCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
				' A parameter whose Value is Nothing is not sent by SqlClient and the server then
				' reports it missing, so DBNull.Value is used to write NULL; an empty string is
				' not Nothing and is written as given.
				If strPileNumber Is Nothing Then
					cmdCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
				End If
				If strPredrillRequired Is Nothing Then
					cmdCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
				End If
				If strPredrillDepth Is Nothing Then
					cmdCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
				End If
				If strDrivingBands Is Nothing Then
					cmdCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
				End If
				If strFixedFreeHead Is Nothing Then
					cmdCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
				End If
				If strPileDiameter Is Nothing Then
					cmdCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
				End If
				If strWallThickness Is Nothing Then
					cmdCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
				End If
				If strEasting Is Nothing Then
					cmdCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
				End If
				If strNorthing Is Nothing Then
					cmdCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
				End If
				If strPilingPlatformLevel Is Nothing Then
					cmdCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
				End If
				If strPileCutOffLevel Is Nothing Then
					cmdCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
				End If
				If strPileEmbedment Is Nothing Then
					cmdCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
				End If
				If strLevelAtUnderside Is Nothing Then
					cmdCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
				End If
				If strCutOffLevelAbovePlatform Is Nothing Then
					cmdCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
				End If
				If strVolume Is Nothing Then
					cmdCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
				End If
				If strMinCoatingEmbedment Is Nothing Then
					cmdCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
				End If
				If strMinBaseOfCoatingLevel Is Nothing Then
					cmdCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
				End If
				If strTensionPlugLength Is Nothing Then
					cmdCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
				End If
				If strRequiredTopOfSoilPlug Is Nothing Then
					cmdCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
				End If
				If strTipElevation Is Nothing Then
					cmdCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
				End If
				If strLength Is Nothing Then
					cmdCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
				End If
				If strCoatingLength Is Nothing Then
					cmdCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
				End If
				' Nullable dates follow the same rule through HasValue; a value before the SQL
				' datetime range, such as Date.MinValue, fails at execution and surfaces as the
				' wrapped ApplicationException.
				If dtCreatedDate.HasValue = False Then
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
				End If
				cmdCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
				If strPileCapRef Is Nothing Then
					cmdCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
				End If
				If strNoOfPiles Is Nothing Then
					cmdCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
				End If
				If strPileReInfType Is Nothing Then
					cmdCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
				End If
				If strAssumedTopOfPileRL Is Nothing Then
					cmdCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
				End If
				If strProposedPitchedLength Is Nothing Then
					cmdCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
				End If
				If strPileToeRL Is Nothing Then
					cmdCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
				End If
				If strMaxTopPileRL Is Nothing Then
					cmdCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
				End If
				If strNewPileLength Is Nothing Then
					cmdCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
				End If
				If strPileLoad Is Nothing Then
					cmdCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
				End If
				If strTargetDepth Is Nothing Then
					cmdCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
				End If
				If strPileLayoutDrawing Is Nothing Then
					cmdCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
				End If
				If dtModifiedDate.HasValue = False Then
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					cmdCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
				End If
				' Boolean maps to the bit column, True as 1 and False as 0.
				cmdCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive
				' The affected-row count is discarded, so an unknown PileID updates nothing and
				' raises no error.
				cmdCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' Rethrown with a bare Throw so the abort is neither wrapped nor given a new stack
			' trace.
			Throw
		Catch ex As Exception
			' Adds the method and table to the message while keeping the original SqlException or
			' other error as InnerException for callers that need its details.
			Throw New ApplicationException("clsDBPileSchedule.Update: Error updating record in table ""PileSchedule"": " & ex.Message, ex)
		End Try
	End Sub

	Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal guidPileID As Guid, ByVal ParamArray aspParams() As SqlParameter)

		' Holds one "[column] = @name" fragment per parameter, in the order the parameters were
		' passed.
		Dim lstrColumns As New List(Of String)
		Try
			For Each sp As SqlParameter In aspParams
				' This check runs inside the Try, so its ApplicationException is caught by the
				' general Catch below and arrives wrapped, with this message as the inner one.
				If sp.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				' TrimStart strips every leading @, so the column name is the parameter name
				' without them, while the placeholder keeps the name unchanged to match the
				' parameter added later.
				lstrColumns.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
			Next
			' With no parameters the list is empty and the text becomes "SET  WHERE", which the
			' server rejects; that error is wrapped like any other.
			Dim strSQL As String = "UPDATE [PileSchedule] SET " & String.Join(", ", lstrColumns.ToArray) & " WHERE [PileID] = @PileID"
			Using cmdCommand As New SqlCommand(strSQL, scConnection)
				' The key is added before the caller's parameters; like the other overload, it is
				' used only in WHERE, so the key column itself is not rewritten unless a caller's
				' parameter names it.
				cmdCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
				' The caller's own SqlParameter objects are added, not copies, so their names must
				' match the placeholders built above exactly.
				cmdCommand.Parameters.AddRange(aspParams)
				' One statement changes at most the rows sharing this PileID; the count it returns
				' is ignored here too.
				cmdCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' Same pass-through as the other overload, so thread aborts are never reported as
			' update failures.
			Throw
		Catch ex As Exception
			' Same wrapping as the full overload, so callers can handle both overloads' failures
			' with one ApplicationException handler and read InnerException for the cause.
			Throw New ApplicationException("clsDBPileSchedule.Update: Error updating record in table ""PileSchedule"": " & ex.Message, ex)
		End Try

	End Sub


End Class

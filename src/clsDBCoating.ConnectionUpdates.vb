' Writes changes to one existing row of the [Coating] table, found by its CoatingID, over a
' SqlConnection the caller has already opened. The first Update overload takes every column as an
' argument and rewrites all of them; it turns each Nothing string or empty Nullable into a
' database NULL. The second overload takes a set of SqlParameters built by the caller and writes a
' SET list for only the columns those parameters name. Both bind the key as @CoatingID and run one
' UPDATE with ExecuteNonQuery. Both report any failure as an ApplicationException that holds the
' original exception as its inner one. Neither opens nor closes the connection, so the caller owns
' its lifetime.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating

#Region "Update"

    ''' <summary>
    ''' Updates an existing record in the database table [Coating] based on a passed in SqlConnection as well as a coating id.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to perform the operation on. This must be valid, open connection.</param>
    ''' <param name="guidCoatingID">The id of the specific (unique) record to update.</param>
    ''' <param name="guidLocationID">Parameter: LocationID</param>
    ''' <param name="strPileNumber">Parameter: PileNumber</param>
    ''' <param name="dtCoatingDate">Parameter: CoatingDate</param>
    ''' <param name="blnUsedBristleBlaster">Parameter: UsedBristleBlaster</param>
    ''' <param name="blnUsedPaintBrush">Parameter: UsedPaintBrush</param>
    ''' <param name="blnUsedPaintRoller">Parameter: UsedPaintRoller</param>
    ''' <param name="blnUsedPaintSprayer">Parameter: UsedPaintSprayer</param>
    ''' <param name="strSolventCleaning">Parameter: SolventCleaning</param>
    ''' <param name="strSurfaceDefects">Parameter: SurfaceDefects</param>
    ''' <param name="dtSolventStartTime">Parameter: SolventStartTime</param>
    ''' <param name="dtSolventFinishTime">Parameter: SolventFinishTime</param>
    ''' <param name="dtSurPreStartTime">Parameter: SurPreStartTime</param>
    ''' <param name="dtSurPreFinishTime">Parameter: SurPreFinishTime</param>
    ''' <param name="strSurPreMethod">Parameter: SurPreMethod</param>
    ''' <param name="strAbrasiveSize">Parameter: AbrasiveSize</param>
    ''' <param name="strSpecifiedCleanliness">Parameter: SpecifiedCleanliness</param>
    ''' <param name="strActualCleanliness">Parameter: ActualCleanliness</param>
    ''' <param name="strSpecifiedProfile">Parameter: SpecifiedProfile</param>
    ''' <param name="strActualProfile">Parameter: ActualProfile</param>
    ''' <param name="strProfileTestingEquip">Parameter: ProfileTestingEquip</param>
    ''' <param name="strSurPreDryBulbTemp">Parameter: SurPreDryBulbTemp</param>
    ''' <param name="strSurPreWetBulbTemp">Parameter: SurPreWetBulbTemp</param>
    ''' <param name="strSurPreRelHumidity">Parameter: SurPreRelHumidity</param>
    ''' <param name="strSurPreDewPoint">Parameter: SurPreDewPoint</param>
    ''' <param name="strSurPreTempOfSteel">Parameter: SurPreTempOfSteel</param>
    ''' <param name="strCoatingProduct">Parameter: CoatingProduct</param>
    ''' <param name="strProducBatchNo">Parameter: ProducBatchNo</param>
    ''' <param name="dtProductExpDate">Parameter: ProductExpDate</param>
    ''' <param name="strQuantityMixed">Parameter: QuantityMixed</param>
    ''' <param name="blnThinnerUsed">Parameter: ThinnerUsed</param>
    ''' <param name="strQuantityOfThinner">Parameter: QuantityOfThinner</param>
    ''' <param name="strMixingRatio">Parameter: MixingRatio</param>
    ''' <param name="strPaintTemp">Parameter: PaintTemp</param>
    ''' <param name="strPaintPotLife">Parameter: PaintPotLife</param>
    ''' <param name="strTouchUpType">Parameter: TouchUpType</param>
    ''' <param name="dtMixingFinishTime">Parameter: MixingFinishTime</param>
    ''' <param name="dtPaintingWeatherRecTime">Parameter: PaintingWeatherRecTime</param>
    ''' <param name="strPaintingDryBulbTemp">Parameter: PaintingDryBulbTemp</param>
    ''' <param name="strPaintingWetBulbTemp">Parameter: PaintingWetBulbTemp</param>
    ''' <param name="strPaintingRelHumidity">Parameter: PaintingRelHumidity</param>
    ''' <param name="strPaintingDewPoint">Parameter: PaintingDewPoint</param>
    ''' <param name="strPaintingTempOfSteel">Parameter: PaintingTempOfSteel</param>
    ''' <param name="dtPaintingStartTime1">Parameter: PaintingStartTime1</param>
    ''' <param name="dtPaintingFinishTime1">Parameter: PaintingFinishTime1</param>
    ''' <param name="dtPaintingStartTime2">Parameter: PaintingStartTime2</param>
    ''' <param name="dtPaintingFinishTime2">Parameter: PaintingFinishTime2</param>
    ''' <param name="strSpecifiedFirmThickness">Parameter: SpecifiedFirmThickness</param>
    ''' <param name="strActualFirmThickness">Parameter: ActualFirmThickness</param>
    ''' <param name="blnVisualCheck">Parameter: VisualCheck</param>
    ''' <param name="blnFinalCureCompleted">Parameter: FinalCureCompleted</param>
    ''' <param name="strCorrectiveAction">Parameter: CorrectiveAction</param>
    ''' <param name="strInspectionComment">Parameter: InspectionComment</param>
    ''' <param name="strOperatorSignature">Parameter: OperatorSignature</param>
    ''' <param name="strOperatorName">Parameter: OperatorName</param>
    ''' <param name="dtCreatedDate">Parameter: CreatedDate</param>
    ''' <param name="dtModifiedDate">Parameter: ModifiedDate</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal guidCoatingID As Guid, ByVal guidLocationID As Guid?, ByVal strPileNumber As String, ByVal dtCoatingDate As Date?, ByVal blnUsedBristleBlaster As Boolean?, ByVal blnUsedPaintBrush As Boolean?, ByVal blnUsedPaintRoller As Boolean?, ByVal blnUsedPaintSprayer As Boolean?, ByVal strSolventCleaning As String, ByVal strSurfaceDefects As String, ByVal dtSolventStartTime As Date?, ByVal dtSolventFinishTime As Date?, ByVal dtSurPreStartTime As Date?, ByVal dtSurPreFinishTime As Date?, ByVal strSurPreMethod As String, ByVal strAbrasiveSize As String, ByVal strSpecifiedCleanliness As String, ByVal strActualCleanliness As String, ByVal strSpecifiedProfile As String, ByVal strActualProfile As String, ByVal strProfileTestingEquip As String, ByVal strSurPreDryBulbTemp As String, ByVal strSurPreWetBulbTemp As String, ByVal strSurPreRelHumidity As String, ByVal strSurPreDewPoint As String, ByVal strSurPreTempOfSteel As String, ByVal strCoatingProduct As String, ByVal strProducBatchNo As String, ByVal dtProductExpDate As Date?, ByVal strQuantityMixed As String, ByVal blnThinnerUsed As Boolean?, ByVal strQuantityOfThinner As String, ByVal strMixingRatio As String, ByVal strPaintTemp As String, ByVal strPaintPotLife As String, ByVal strTouchUpType As String, ByVal dtMixingFinishTime As Date?, ByVal dtPaintingWeatherRecTime As Date?, ByVal strPaintingDryBulbTemp As String, ByVal strPaintingWetBulbTemp As String, ByVal strPaintingRelHumidity As String, ByVal strPaintingDewPoint As String, ByVal strPaintingTempOfSteel As String, ByVal dtPaintingStartTime1 As Date?, ByVal dtPaintingFinishTime1 As Date?, ByVal dtPaintingStartTime2 As Date?, ByVal dtPaintingFinishTime2 As Date?, ByVal strSpecifiedFirmThickness As String, ByVal strActualFirmThickness As String, ByVal blnVisualCheck As Boolean?, ByVal blnFinalCureCompleted As Boolean, ByVal strCorrectiveAction As String, ByVal strInspectionComment As String, ByVal strOperatorSignature As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Date?, ByVal dtModifiedDate As Date?)
        ' Prepare the SQL statement to execute.
        Const strSQL As String = "UPDATE [Coating] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [CoatingDate] = @CoatingDate, [UsedBristleBlaster] = @UsedBristleBlaster, [UsedPaintBrush] = @UsedPaintBrush, [UsedPaintRoller] = @UsedPaintRoller, [UsedPaintSprayer] = @UsedPaintSprayer, [SolventCleaning] = @SolventCleaning, [SurfaceDefects] = @SurfaceDefects, [SolventStartTime] = @SolventStartTime, [SolventFinishTime] = @SolventFinishTime, [SurPreStartTime] = @SurPreStartTime, [SurPreFinishTime] = @SurPreFinishTime, [SurPreMethod] = @SurPreMethod, [AbrasiveSize] = @AbrasiveSize, [SpecifiedCleanliness] = @SpecifiedCleanliness, [ActualCleanliness] = @ActualCleanliness, [SpecifiedProfile] = @SpecifiedProfile, [ActualProfile] = @ActualProfile, [ProfileTestingEquip] = @ProfileTestingEquip, [SurPreDryBulbTemp] = @SurPreDryBulbTemp, [SurPreWetBulbTemp] = @SurPreWetBulbTemp, [SurPreRelHumidity] = @SurPreRelHumidity, [SurPreDewPoint] = @SurPreDewPoint, [SurPreTempOfSteel] = @SurPreTempOfSteel, [CoatingProduct] = @CoatingProduct, [ProducBatchNo] = @ProducBatchNo, [ProductExpDate] = @ProductExpDate, [QuantityMixed] = @QuantityMixed, [ThinnerUsed] = @ThinnerUsed, [QuantityOfThinner] = @QuantityOfThinner, [MixingRatio] = @MixingRatio, [PaintTemp] = @PaintTemp, [PaintPotLife] = @PaintPotLife, [TouchUpType] = @TouchUpType, [MixingFinishTime] = @MixingFinishTime, [PaintingWeatherRecTime] = @PaintingWeatherRecTime, [PaintingDryBulbTemp] = @PaintingDryBulbTemp, [PaintingWetBulbTemp] = @PaintingWetBulbTemp, [PaintingRelHumidity] = @PaintingRelHumidity, [PaintingDewPoint] = @PaintingDewPoint, [PaintingTempOfSteel] = @PaintingTempOfSteel, [PaintingStartTime1] = @PaintingStartTime1, [PaintingFinishTime1] = @PaintingFinishTime1, [PaintingStartTime2] = @PaintingStartTime2, [PaintingFinishTime2] = @PaintingFinishTime2, [SpecifiedFirmThickness] = @SpecifiedFirmThickness, [ActualFirmThickness] = @ActualFirmThickness, [VisualCheck] = @VisualCheck, [FinalCureCompleted] = @FinalCureCompleted, [CorrectiveAction] = @CorrectiveAction, [InspectionComment] = @InspectionComment, [OperatorSignature] = @OperatorSignature, [OperatorName] = @OperatorName, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [CoatingID] = @CoatingID"

        ' Building the command, binding the parameters and running the update all sit inside this
        ' Try, so any binding or server error reaches the caller through the two Catch blocks
        ' below.
        Try
            ' The command is tied to the caller's connection and is disposed at End Using, but the
            ' connection stays open. The command's Transaction property is never set, so if the
            ' caller has a pending local SqlTransaction on this connection, SqlClient refuses to
            ' execute and that error comes back wrapped. The row count from ExecuteNonQuery is
            ' thrown away, so a CoatingID that matches no row finishes without error and changes
            ' nothing.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters.
                scCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID

                ' Every nullable argument is mapped this way: no value becomes DBNull.Value and is
                ' written as SQL NULL, and a present value is boxed as its underlying Guid. The
                ' statement sets every column, so if a caller passes Nothing for a field it did
                ' not mean to change, that column is cleared. The ParamArray overload below
                ' touches only the columns it is given.
                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If

                ' Strings are tested only with Is Nothing, so an empty string is stored as an
                ' empty NVARCHAR value and not as NULL: "" writes '' while Nothing writes NULL. No
                ' size is given, so SqlClient sizes the parameter from the value passed.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' Dates are bound as SqlDbType.DateTime. That type's range begins far later than
                ' Date.MinValue, so an uninitialised Date passed in place of Nothing fails when
                ' sent and is reported through the wrapping Catch. Stored times are also rounded
                ' to the datetime type's precision of about three milliseconds, so a value read
                ' back may differ slightly from the one passed.
                If Not dtCoatingDate.HasValue Then
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                End If

                ' Bit parameters receive the boxed Boolean: True is stored as 1, False as 0, and
                ' an unset Boolean? as NULL, so each of these flags can hold three states.
                If Not blnUsedBristleBlaster.HasValue Then
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                End If

                ' The four tool flags are separate bits. Several may be True at once, and nothing
                ' here requires that at least one is set.
                If Not blnUsedPaintBrush.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                End If

                If Not blnUsedPaintRoller.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                End If

                If Not blnUsedPaintSprayer.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                End If

                If strSolventCleaning Is Nothing Then
                    scCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                End If

                If strSurfaceDefects Is Nothing Then
                    scCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                End If

                ' The solvent start and finish times are bound separately. Nothing here checks
                ' that the finish comes after the start, so any ordering rule has to be kept by
                ' the caller or by the database.
                If Not dtSolventStartTime.HasValue Then
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                End If

                If Not dtSolventFinishTime.HasValue Then
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                End If

                If Not dtSurPreStartTime.HasValue Then
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                End If

                If Not dtSurPreFinishTime.HasValue Then
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                End If

                If strSurPreMethod Is Nothing Then
                    scCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                End If

                If strAbrasiveSize Is Nothing Then
                    scCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                End If

                ' Specified and actual cleanliness, and likewise specified and actual profile, are
                ' separate text columns. This method stores both values as given and never
                ' compares them.
                If strSpecifiedCleanliness Is Nothing Then
                    scCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                End If

                If strActualCleanliness Is Nothing Then
                    scCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                End If

                If strSpecifiedProfile Is Nothing Then
                    scCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                End If

                If strActualProfile Is Nothing Then
                    scCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                End If

                If strProfileTestingEquip Is Nothing Then
                    scCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                End If

                ' The surface-preparation weather readings are NVARCHAR rather than numeric, so a
                ' reading with a unit suffix is stored unchanged. No numeric range check happens
                ' before the value is bound.
                If strSurPreDryBulbTemp Is Nothing Then
                    scCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                End If

                If strSurPreWetBulbTemp Is Nothing Then
                    scCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                End If

                If strSurPreRelHumidity Is Nothing Then
                    scCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                End If

                If strSurPreDewPoint Is Nothing Then
                    scCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                End If

                If strSurPreTempOfSteel Is Nothing Then
                    scCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                End If

                If strCoatingProduct Is Nothing Then
                    scCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                End If

                ' The name is spelled ProducBatchNo both here and in the SQL text. Every @name in
                ' strSQL must have a parameter added under exactly the same name, so renaming one
                ' side alone breaks the statement at execution.
                If strProducBatchNo Is Nothing Then
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                End If

                ' ProductExpDate is stored without being compared to CoatingDate, so a product
                ' whose expiry is earlier than the coating date is recorded as given.
                If Not dtProductExpDate.HasValue Then
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                End If

                If strQuantityMixed Is Nothing Then
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                End If

                ' ThinnerUsed and QuantityOfThinner are bound separately. A thinner quantity can
                ' be stored while ThinnerUsed is False or NULL, because the two are never
                ' cross-checked.
                If Not blnThinnerUsed.HasValue Then
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                End If

                If strQuantityOfThinner Is Nothing Then
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                End If

                ' MixingRatio is text, so a ratio such as 4:1 is stored exactly as typed and is
                ' never parsed.
                If strMixingRatio Is Nothing Then
                    scCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                End If

                If strPaintTemp Is Nothing Then
                    scCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                End If

                If strPaintPotLife Is Nothing Then
                    scCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                End If

                If strTouchUpType Is Nothing Then
                    scCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                End If

                If Not dtMixingFinishTime.HasValue Then
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                End If

                If Not dtPaintingWeatherRecTime.HasValue Then
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                End If

                ' These painting-stage weather readings are a second set, separate from the
                ' surface-preparation readings above. Both sets are written on every call, so
                ' passing Nothing for either set clears it.
                If strPaintingDryBulbTemp Is Nothing Then
                    scCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                End If

                If strPaintingWetBulbTemp Is Nothing Then
                    scCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                End If

                If strPaintingRelHumidity Is Nothing Then
                    scCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                End If

                If strPaintingDewPoint Is Nothing Then
                    scCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                End If

                If strPaintingTempOfSteel Is Nothing Then
                    scCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                End If

                ' The two painting sessions are kept as separate start and finish pairs. Either
                ' pair, or any single time in a pair, may be left NULL on its own.
                If Not dtPaintingStartTime1.HasValue Then
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                End If

                If Not dtPaintingFinishTime1.HasValue Then
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                End If

                If Not dtPaintingStartTime2.HasValue Then
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                End If

                If Not dtPaintingFinishTime2.HasValue Then
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                End If

                If strSpecifiedFirmThickness Is Nothing Then
                    scCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                End If

                If strActualFirmThickness Is Nothing Then
                    scCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                End If

                ' VisualCheck is nullable like the other flags, so unlike FinalCureCompleted just
                ' below it can be stored as NULL.
                If Not blnVisualCheck.HasValue Then
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                End If

                ' FinalCureCompleted is the one flag taken as a plain Boolean, so it has no NULL
                ' branch. Every call writes 0 or 1, and this overload cannot leave the column
                ' NULL.
                scCommand.Parameters.Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted

                If strCorrectiveAction Is Nothing Then
                    scCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                End If

                If strInspectionComment Is Nothing Then
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If

                ' Signature and operator name are stored as given. No trimming or length check
                ' happens before binding.
                If strOperatorSignature Is Nothing Then
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                End If

                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                ' CreatedDate is overwritten like every other column. Passing Nothing clears the
                ' creation time of an existing row, and passing a new value replaces it, so a
                ' caller that wants to keep it must pass back the value it read earlier.
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If

                ' ModifiedDate is not stamped here. The caller supplies it, so the row's
                ' modification time is only as current as the value passed.
                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' run the update
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged, with its stack intact, instead of
            ' falling into the general handler. Catch clauses are tested in order, so this clause
            ' must stay ahead of the Catch for Exception.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a closed connection, a constraint violation or a value
            ' out of range, is wrapped with the method and table name put before the original
            ' message. For example, "Timeout expired" becomes: clsDBCoating.Update: Error updating
            ' record in table "Coating": Timeout expired. The original exception stays available
            ' as InnerException.
            Throw New System.ApplicationException("clsDBCoating.Update: Error updating record in table ""Coating"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates an existing record in the database table [Coating] based on a passed in SqlConnection as well as a coating id.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to perform the operation on. This must be valid, open connection.</param>
    ''' <param name="guidCoatingID">The id of the specific (unique) record to update.</param>
    ''' <param name="aspParams">The parameters to set, all other parameters will remain unchanged.</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal guidCoatingID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Get parameters
        Dim lstUpdateStatements As New List(Of String)

        ' The SET list is built from the parameters supplied, so each parameter name also serves
        ' as a column name. This Try also covers the name check below, so a rejected name is
        ' wrapped like a database error.
        Try
            ' If aspParams is empty, the loop adds nothing and the statement reads UPDATE
            ' [Coating] SET WHERE ..., which the server rejects, so at least one parameter is
            ' needed. A Nothing element fails when its ParameterName is read, and that error is
            ' wrapped the same way.
            For Each spParam As SqlParameter In aspParams
                ' Names need the leading '@' because the same text is used both as the placeholder
                ' in the SQL and as the key SqlClient matches it against. A bare PileNumber is
                ' refused here, before any statement is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is raised inside the Try, so the caller receives it wrapped
                    ' by the final Catch, with the clsDBCoating.Update prefix added.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The column name is the parameter name with its leading '@' characters removed,
                ' placed in brackets: @PileNumber gives [PileNumber] = @PileNumber. TrimStart
                ' removes every leading '@', so @@PileNumber gives [PileNumber] = @@PileNumber.
                ' The name goes into the SQL text as given, so it must match a real column of
                ' [Coating], or the server rejects the whole statement.
                lstUpdateStatements.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Prepare the SQL statement to execute.
            Dim strSQL As String = "UPDATE [Coating] SET " & String.Join(", ", lstUpdateStatements.ToArray()) & " WHERE [CoatingID] = @CoatingID"

            ' The command lifetime matches the full overload. The command is disposed here, the
            ' connection is left open, and the row count is thrown away, so an unmatched CoatingID
            ' causes no error.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters.
                scCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                ' AddRange puts the caller's own SqlParameter objects into this command's
                ' collection. SqlClient lets a parameter belong to only one collection at a time,
                ' so using the same instances on another command afterwards can throw. A caller
                ' parameter named @CoatingID would repeat the key parameter's name added above and
                ' would also put [CoatingID] into the SET list.
                scCommand.Parameters.AddRange(aspParams)

                ' run the update
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped here as well, ahead of the general handler.
            Throw
        Catch ex As Exception
            ' The wrapping and message text are identical to the full overload, so the message
            ' alone does not show which Update overload failed. The inner exception carries the
            ' specific cause.
            Throw New System.ApplicationException("clsDBCoating.Update: Error updating record in table ""Coating"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

End Class

' Writes changes to one row of the Coating table, picked by its CoatingID, through two Update
' overloads of the partial clsDBCoating class. The first overload takes a value for every column.
' It turns each Nothing string or empty Nullable into DBNull.Value and runs a fixed UPDATE that
' rewrites all of those columns. The second overload takes only the SqlParameters the caller
' supplies and builds the SET list from their names, so it changes just those columns. Both open
' their own connection from g_strConnectionString and run one ExecuteNonQuery, and neither returns
' how many rows changed. Both wrap any failure in an ApplicationException that keeps the original
' as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating

    ''' <summary>
    ''' Updates an existing record in the Coating table.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal guidCoatingID As System.Guid, _
                             ByVal guidLocationID As System.Nullable(Of Guid), _
                             ByVal strPileNumber As String, _
                             ByVal dtCoatingDate As System.Nullable(Of DateTime), _
                             ByVal blnUsedBristleBlaster As System.Nullable(Of Boolean), _
                             ByVal blnUsedPaintBrush As System.Nullable(Of Boolean), _
                             ByVal blnUsedPaintRoller As System.Nullable(Of Boolean), _
                             ByVal blnUsedPaintSprayer As System.Nullable(Of Boolean), _
                             ByVal strSolventCleaning As String, _
                             ByVal strSurfaceDefects As String, _
                             ByVal dtSolventStartTime As System.Nullable(Of DateTime), _
                             ByVal dtSolventFinishTime As System.Nullable(Of DateTime), _
                             ByVal dtSurPreStartTime As System.Nullable(Of DateTime), _
                             ByVal dtSurPreFinishTime As System.Nullable(Of DateTime), _
                             ByVal strSurPreMethod As String, _
                             ByVal strAbrasiveSize As String, _
                             ByVal strSpecifiedCleanliness As String, _
                             ByVal strActualCleanliness As String, _
                             ByVal strSpecifiedProfile As String, _
                             ByVal strActualProfile As String, _
                             ByVal strProfileTestingEquip As String, _
                             ByVal strSurPreDryBulbTemp As String, _
                             ByVal strSurPreWetBulbTemp As String, _
                             ByVal strSurPreRelHumidity As String, _
                             ByVal strSurPreDewPoint As String, _
                             ByVal strSurPreTempOfSteel As String, _
                             ByVal strCoatingProduct As String, _
                             ByVal strProducBatchNo As String, _
                             ByVal dtProductExpDate As System.Nullable(Of DateTime), _
                             ByVal strQuantityMixed As String, _
                             ByVal blnThinnerUsed As System.Nullable(Of Boolean), _
                             ByVal strQuantityOfThinner As String, _
                             ByVal strMixingRatio As String, _
                             ByVal strPaintTemp As String, _
                             ByVal strPaintPotLife As String, _
                             ByVal strTouchUpType As String, _
                             ByVal dtMixingFinishTime As System.Nullable(Of DateTime), _
                             ByVal dtPaintingWeatherRecTime As System.Nullable(Of DateTime), _
                             ByVal strPaintingDryBulbTemp As String, _
                             ByVal strPaintingWetBulbTemp As String, _
                             ByVal strPaintingRelHumidity As String, _
                             ByVal strPaintingDewPoint As String, _
                             ByVal strPaintingTempOfSteel As String, _
                             ByVal dtPaintingStartTime1 As System.Nullable(Of DateTime), _
                             ByVal dtPaintingFinishTime1 As System.Nullable(Of DateTime), _
                             ByVal dtPaintingStartTime2 As System.Nullable(Of DateTime), _
                             ByVal dtPaintingFinishTime2 As System.Nullable(Of DateTime), _
                             ByVal strSpecifiedFirmThickness As String, _
                             ByVal strActualFirmThickness As String, _
                             ByVal blnVisualCheck As System.Nullable(Of Boolean), _
                             ByVal blnFinalCureCompleted As Boolean, _
                             ByVal strCorrectiveAction As String, _
                             ByVal strInspectionComment As String, _
                             ByVal strOperatorSignature As String, _
                             ByVal strOperatorName As String, _
                             ByVal dtCreatedDate As System.Nullable(Of DateTime), _
                             ByVal dtModifiedDate As System.Nullable(Of DateTime))

        ' The SET list names every column except CoatingID, so each call overwrites all of them. A
        ' caller that wants to keep a stored value must pass it back in, because Nothing or an
        ' empty Nullable writes NULL rather than leaving the column alone. Each @name here must
        ' match a parameter added below. The WHERE clause limits the change to one key. A key that
        ' matches no row updates nothing and raises no error, since the row count from
        ' ExecuteNonQuery is discarded.
        Const c_strSQL As String = "UPDATE [Coating] SET " & _
            "[LocationID] = @LocationID, " & _
            "[PileNumber] = @PileNumber, " & _
            "[CoatingDate] = @CoatingDate, " & _
            "[UsedBristleBlaster] = @UsedBristleBlaster, " & _
            "[UsedPaintBrush] = @UsedPaintBrush, " & _
            "[UsedPaintRoller] = @UsedPaintRoller, " & _
            "[UsedPaintSprayer] = @UsedPaintSprayer, " & _
            "[SolventCleaning] = @SolventCleaning, " & _
            "[SurfaceDefects] = @SurfaceDefects, " & _
            "[SolventStartTime] = @SolventStartTime, " & _
            "[SolventFinishTime] = @SolventFinishTime, " & _
            "[SurPreStartTime] = @SurPreStartTime, " & _
            "[SurPreFinishTime] = @SurPreFinishTime, " & _
            "[SurPreMethod] = @SurPreMethod, " & _
            "[AbrasiveSize] = @AbrasiveSize, " & _
            "[SpecifiedCleanliness] = @SpecifiedCleanliness, " & _
            "[ActualCleanliness] = @ActualCleanliness, " & _
            "[SpecifiedProfile] = @SpecifiedProfile, " & _
            "[ActualProfile] = @ActualProfile, " & _
            "[ProfileTestingEquip] = @ProfileTestingEquip, " & _
            "[SurPreDryBulbTemp] = @SurPreDryBulbTemp, " & _
            "[SurPreWetBulbTemp] = @SurPreWetBulbTemp, " & _
            "[SurPreRelHumidity] = @SurPreRelHumidity, " & _
            "[SurPreDewPoint] = @SurPreDewPoint, " & _
            "[SurPreTempOfSteel] = @SurPreTempOfSteel, " & _
            "[CoatingProduct] = @CoatingProduct, " & _
            "[ProducBatchNo] = @ProducBatchNo, " & _
            "[ProductExpDate] = @ProductExpDate, " & _
            "[QuantityMixed] = @QuantityMixed, " & _
            "[ThinnerUsed] = @ThinnerUsed, " & _
            "[QuantityOfThinner] = @QuantityOfThinner, " & _
            "[MixingRatio] = @MixingRatio, " & _
            "[PaintTemp] = @PaintTemp, " & _
            "[PaintPotLife] = @PaintPotLife, " & _
            "[TouchUpType] = @TouchUpType, " & _
            "[MixingFinishTime] = @MixingFinishTime, " & _
            "[PaintingWeatherRecTime] = @PaintingWeatherRecTime, " & _
            "[PaintingDryBulbTemp] = @PaintingDryBulbTemp, " & _
            "[PaintingWetBulbTemp] = @PaintingWetBulbTemp, " & _
            "[PaintingRelHumidity] = @PaintingRelHumidity, " & _
            "[PaintingDewPoint] = @PaintingDewPoint, " & _
            "[PaintingTempOfSteel] = @PaintingTempOfSteel, " & _
            "[PaintingStartTime1] = @PaintingStartTime1, " & _
            "[PaintingFinishTime1] = @PaintingFinishTime1, " & _
            "[PaintingStartTime2] = @PaintingStartTime2, " & _
            "[PaintingFinishTime2] = @PaintingFinishTime2, " & _
            "[SpecifiedFirmThickness] = @SpecifiedFirmThickness, " & _
            "[ActualFirmThickness] = @ActualFirmThickness, " & _
            "[VisualCheck] = @VisualCheck, " & _
            "[FinalCureCompleted] = @FinalCureCompleted, " & _
            "[CorrectiveAction] = @CorrectiveAction, " & _
            "[InspectionComment] = @InspectionComment, " & _
            "[OperatorSignature] = @OperatorSignature, " & _
            "[OperatorName] = @OperatorName, " & _
            "[CreatedDate] = @CreatedDate, " & _
            "[ModifiedDate] = @ModifiedDate " & _
            "WHERE [CoatingID] = @CoatingID"

        ' One Try covers opening, parameter building and execution, so every failure reaches
        ' callers through the same two Catch blocks at the end rather than as a raw SqlException.
        Try

            'Connect to the database

            Using cnDatabase As New SqlConnection(g_strConnectionString)

                ' The connection is opened inside the Using block, so it is disposed even when
                ' parameter building or execution throws. A failure to open, such as an
                ' unreachable server, goes straight to the general Catch and is wrapped.
                cnDatabase.Open()

                'Write the update instructions

                Using cmdToExecute As SqlCommand = New SqlCommand(c_strSQL, cnDatabase)

                    'Add the parameters
                    cmdToExecute.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID

                    ' Each optional argument follows the same pattern: an empty Nullable or a
                    ' Nothing string is sent as DBNull.Value, which is how SqlClient sends SQL
                    ' NULL. SqlClient treats a Value left as Nothing as a missing value rather
                    ' than NULL, so the explicit branch matters when columns are added.
                    If guidLocationID.HasValue = False Then
                        cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' The Nullable always has a value in this branch, so assigning it to the
                        ' Object-typed Value boxes the plain Guid rather than the Nullable
                        ' wrapper.
                        cmdToExecute.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Strings are checked only for Nothing. An empty string is not Nothing, so ""
                    ' is stored as an empty NVarChar value, not NULL. No Size is set, so SqlClient
                    ' sizes the parameter from the value it receives.
                    If strPileNumber Is Nothing Then
                        cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' DateTime parameters use the SQL datetime type, whose range starts in the
                    ' year 1753. A value such as DateTime.MinValue passes the HasValue test but
                    ' fails at execution and surfaces as the wrapped ApplicationException.
                    If dtCoatingDate.HasValue = False Then
                        cmdToExecute.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                    End If

                    ' The four tool flags, and the later ThinnerUsed and VisualCheck flags, are
                    ' three-state. They are sent as Bit True or False, or as NULL when the caller
                    ' passes no value.
                    If blnUsedBristleBlaster.HasValue = False Then
                        cmdToExecute.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                    End If

                    If blnUsedPaintBrush.HasValue = False Then
                        cmdToExecute.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                    End If

                    If blnUsedPaintRoller.HasValue = False Then
                        cmdToExecute.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                    End If

                    If blnUsedPaintSprayer.HasValue = False Then
                        cmdToExecute.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                    End If

                    ' Free-text fields such as this are stored exactly as given; no trimming or
                    ' reformatting happens before the value is bound.
                    If strSolventCleaning Is Nothing Then
                        cmdToExecute.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    End If

                    If strSurfaceDefects Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    End If

                    ' Start and finish times are written independently. Nothing here checks that a
                    ' finish time comes after its start time, so any ordering rule must be
                    ' enforced by callers.
                    If dtSolventStartTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                    End If

                    If dtSolventFinishTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                    End If

                    If dtSurPreStartTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                    End If

                    If dtSurPreFinishTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                    End If

                    If strSurPreMethod Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                    End If

                    If strAbrasiveSize Is Nothing Then
                        cmdToExecute.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                    End If

                    If strSpecifiedCleanliness Is Nothing Then
                        cmdToExecute.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                    End If

                    If strActualCleanliness Is Nothing Then
                        cmdToExecute.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                    End If

                    If strSpecifiedProfile Is Nothing Then
                        cmdToExecute.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                    End If

                    If strActualProfile Is Nothing Then
                        cmdToExecute.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                    End If

                    If strProfileTestingEquip Is Nothing Then
                        cmdToExecute.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                    End If

                    ' Temperature, humidity and dew point readings are carried as text, not
                    ' numbers. No unit conversion or numeric validation happens, and whatever
                    ' string the caller holds is stored verbatim.
                    If strSurPreDryBulbTemp Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                    End If

                    If strSurPreWetBulbTemp Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                    End If

                    If strSurPreRelHumidity Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                    End If

                    If strSurPreDewPoint Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                    End If

                    If strSurPreTempOfSteel Is Nothing Then
                        cmdToExecute.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                    End If

                    If strCoatingProduct Is Nothing Then
                        cmdToExecute.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                    End If

                    If strProducBatchNo Is Nothing Then
                        cmdToExecute.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                    End If

                    If dtProductExpDate.HasValue = False Then
                        cmdToExecute.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                    End If

                    If strQuantityMixed Is Nothing Then
                        cmdToExecute.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                    End If

                    ' ThinnerUsed and QuantityOfThinner are separate arguments and are not
                    ' cross-checked. A False flag with a quantity, or the reverse, is written as
                    ' given.
                    If blnThinnerUsed.HasValue = False Then
                        cmdToExecute.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                    End If

                    If strQuantityOfThinner Is Nothing Then
                        cmdToExecute.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                    End If

                    If strMixingRatio Is Nothing Then
                        cmdToExecute.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                    End If

                    If strPaintTemp Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                    End If

                    If strPaintPotLife Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                    End If

                    If strTouchUpType Is Nothing Then
                        cmdToExecute.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                    End If

                    If dtMixingFinishTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                    End If

                    If dtPaintingWeatherRecTime.HasValue = False Then
                        cmdToExecute.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                    End If

                    If strPaintingDryBulbTemp Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                    End If

                    If strPaintingWetBulbTemp Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                    End If

                    If strPaintingRelHumidity Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                    End If

                    If strPaintingDewPoint Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                    End If

                    If strPaintingTempOfSteel Is Nothing Then
                        cmdToExecute.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                    End If

                    ' The two painting start/finish pairs are independent columns. Passing only
                    ' the first pair leaves the second pair written as NULL, and the same holds
                    ' the other way round.
                    If dtPaintingStartTime1.HasValue = False Then
                        cmdToExecute.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                    End If

                    If dtPaintingFinishTime1.HasValue = False Then
                        cmdToExecute.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                    End If

                    If dtPaintingStartTime2.HasValue = False Then
                        cmdToExecute.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                    End If

                    If dtPaintingFinishTime2.HasValue = False Then
                        cmdToExecute.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                    End If

                    If strSpecifiedFirmThickness Is Nothing Then
                        cmdToExecute.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                    End If

                    If strActualFirmThickness Is Nothing Then
                        cmdToExecute.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                    End If

                    If blnVisualCheck.HasValue = False Then
                        cmdToExecute.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                    End If

                    ' FinalCureCompleted is the one non-nullable flag and has no DBNull branch.
                    ' Every call writes True or False, so this overload can never set that column
                    ' to NULL.
                    cmdToExecute.Parameters.Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted

                    If strCorrectiveAction Is Nothing Then
                        cmdToExecute.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                    End If

                    If strInspectionComment Is Nothing Then
                        cmdToExecute.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If

                    If strOperatorSignature Is Nothing Then
                        cmdToExecute.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                    End If

                    If strOperatorName Is Nothing Then
                        cmdToExecute.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    ' CreatedDate is in the SET list too, so an edit that passes Nothing here
                    ' erases the stored creation time. Callers that only change other fields must
                    ' pass the existing value back.
                    If dtCreatedDate.HasValue = False Then
                        cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    ' ModifiedDate is not stamped by this method; it stores exactly what the
                    ' caller passes, including NULL.
                    If dtModifiedDate.HasValue = False Then
                        cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    'Execute the query

                    cmdToExecute.ExecuteNonQuery()

                End Using

                ' The Using block would also close the connection on exit. This explicit Close
                ' runs only after a successful execution, and disposing an already closed
                ' connection is harmless.
                cnDatabase.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' VB takes the first Catch whose type matches, so this clause has to stay above the
            ' general one. It rethrows the thread abort unchanged instead of hiding it inside an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, whether opening, building parameters or executing, becomes an
            ' ApplicationException. Its message names the method and the table and then appends
            ' the original message, so an original message M reads "clsDBCoating.Update: Error
            ' updating record in table "Coating": M". The original exception stays available as
            ' InnerException.
            Throw New System.ApplicationException("clsDBCoating.Update: Error updating record in table ""Coating"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update from params.
    ''' </summary>
    Public Shared Overloads Sub Update(ByVal guidCoatingID As System.Guid, ByVal ParamArray aspParams() As SqlParameter)

        ' Collects one "[column] = @name" fragment per supplied parameter. The fragments are
        ' joined into the SET list, so only the named columns change and every other column keeps
        ' its stored value.
        Dim lstClauses As New List(Of String)

        ' The name check below sits inside this Try, so its ApplicationException is caught by the
        ' general Catch and wrapped again. The caller sees "clsDBCoating.Update: Error updating
        ' record in table "Coating": Parameter name missing leading '@'. ...", with the first
        ' exception as InnerException.
        Try

            ' The column name is taken from the parameter name itself, so each parameter must be
            ' named exactly after its column; for example, "@PileNumber" produces "[PileNumber] =
            ' @PileNumber". Parameters are processed in array order, and the SET list keeps that
            ' order.
            For Each spParam As SqlParameter In aspParams
                ' The same name serves both as the placeholder in the SQL text and, with the '@'
                ' trimmed, as the column. Without the '@', the right-hand side would name a column
                ' instead of a parameter. Every name is checked before any connection opens, so a
                ' bad name never reaches the database.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Append clause
                lstClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "]" & " = " & spParam.ParameterName)
            Next

            ' With parameters @PileNumber and @OperatorName, the text becomes "UPDATE [Coating]
            ' SET [PileNumber] = @PileNumber, [OperatorName] = @OperatorName WHERE [CoatingID] =
            ' @CoatingID". With no parameters, the SET list is empty and the statement is not
            ' valid SQL, so the server's error comes back wrapped. The same name passed twice
            ' lists one column twice, which the server also rejects.
            Dim strSQL As String = "UPDATE [Coating] SET " & String.Join(", ", lstClauses.ToArray) & " WHERE [CoatingID] = @CoatingID"

            'Connect to the database

            Using cnDatabase As New SqlConnection(g_strConnectionString)

                ' As in the first overload, opening inside the Using block ensures disposal if
                ' AddRange or execution throws.
                cnDatabase.Open()

                'Write the update instructions

                Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, cnDatabase)

                    'Add the parameters
                    cmdToExecute.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    ' The caller's own SqlParameter objects are attached, so their SqlDbType, Size
                    ' and Value go to the server as set. A NULL must be supplied as DBNull.Value
                    ' by the caller, because no Nothing-to-DBNull conversion happens here. A
                    ' SqlParameter can belong to only one collection at a time, so an instance
                    ' still held by another command is rejected.
                    cmdToExecute.Parameters.AddRange(aspParams)

                    'Execute the query

                    cmdToExecute.ExecuteNonQuery()

                End Using

                ' As in the first overload, this Close is reached only on success; the Using block
                ' covers the failure path.
                cnDatabase.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This clause stays ahead of the general Catch for the same reason as in the first
            ' overload.
            Throw
        Catch ex As Exception
            ' The message prefix matches the first overload's. The InnerException carries the
            ' specific cause, such as the server's syntax error for an empty parameter list or the
            ' name-check exception thrown above.
            Throw New System.ApplicationException("clsDBCoating.Update: Error updating record in table ""Coating"": " & ex.Message, ex)
        End Try

    End Sub

End Class

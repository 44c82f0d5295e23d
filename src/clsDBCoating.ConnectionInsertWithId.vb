' Writes one row into the Coating table over a connection the caller has already opened, using one
' parameterized INSERT statement. Every column value goes in as a named SqlParameter. Each
' optional argument (a Nothing string, or a Nullable with no value) becomes DBNull.Value, so the
' column stores SQL NULL. The method does not open, close or dispose the connection and does not
' attach a transaction, so the caller owns the connection's lifetime. Any failure except a thread
' abort is rethrown as an ApplicationException that carries the original exception inside it.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBCoating

#Region "Data Access Methods"

    ''' --- Insert --------------------------------------------------
    ''' <summary>
    ''' Inserts record to table "Coating".
    ''' </summary>
    ''' <param name="scConnection">An open SQL Connection.</param>
    Public Shared Sub Insert( _
     ByVal scConnection As SqlConnection, _
     ByVal guidCoatingID As Guid, _
     ByVal guidLocationID As Nullable(Of Guid), _
     ByVal strPileNumber As String, _
     ByVal dtCoatingDate As Nullable(Of DateTime), _
     ByVal blnUsedBristleBlaster As Nullable(Of Boolean), _
     ByVal blnUsedPaintBrush As Nullable(Of Boolean), _
     ByVal blnUsedPaintRoller As Nullable(Of Boolean), _
     ByVal blnUsedPaintSprayer As Nullable(Of Boolean), _
     ByVal strSolventCleaning As String, _
     ByVal strSurfaceDefects As String, _
     ByVal dtSolventStartTime As Nullable(Of DateTime), _
     ByVal dtSolventFinishTime As Nullable(Of DateTime), _
     ByVal dtSurPreStartTime As Nullable(Of DateTime), _
     ByVal dtSurPreFinishTime As Nullable(Of DateTime), _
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
     ByVal dtProductExpDate As Nullable(Of DateTime), _
     ByVal strQuantityMixed As String, _
     ByVal blnThinnerUsed As Nullable(Of Boolean), _
     ByVal strQuantityOfThinner As String, _
     ByVal strMixingRatio As String, _
     ByVal strPaintTemp As String, _
     ByVal strPaintPotLife As String, _
     ByVal strTouchUpType As String, _
     ByVal dtMixingFinishTime As Nullable(Of DateTime), _
     ByVal dtPaintingWeatherRecTime As Nullable(Of DateTime), _
     ByVal strPaintingDryBulbTemp As String, _
     ByVal strPaintingWetBulbTemp As String, _
     ByVal strPaintingRelHumidity As String, _
     ByVal strPaintingDewPoint As String, _
     ByVal strPaintingTempOfSteel As String, _
     ByVal dtPaintingStartTime1 As Nullable(Of DateTime), _
     ByVal dtPaintingFinishTime1 As Nullable(Of DateTime), _
     ByVal dtPaintingStartTime2 As Nullable(Of DateTime), _
     ByVal dtPaintingFinishTime2 As Nullable(Of DateTime), _
     ByVal strSpecifiedFirmThickness As String, _
     ByVal strActualFirmThickness As String, _
     ByVal blnVisualCheck As Nullable(Of Boolean), _
     ByVal blnFinalCureCompleted As Boolean, _
     ByVal strCorrectiveAction As String, _
     ByVal strInspectionComment As String, _
     ByVal strOperatorSignature As String, _
     ByVal strOperatorName As String, _
     ByVal dtCreatedDate As Nullable(Of DateTime), _
     ByVal dtModifiedDate As Nullable(Of DateTime))
        ' The column list and the VALUES list pair up by position: 57 columns, each matched to the
        ' @ parameter of the same name. A new column needs three matching edits: the Sub
        ' signature, both lists in this string, and a parameter block below. If a placeholder has
        ' no Add call, the server rejects the statement when it runs.
        Const strSQL As String = "INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate]) VALUES (@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, @UsedPaintBrush, @UsedPaintRoller, @UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, @SolventStartTime, @SolventFinishTime, @SurPreStartTime, @SurPreFinishTime, @SurPreMethod, @AbrasiveSize, @SpecifiedCleanliness, @ActualCleanliness, @SpecifiedProfile, @ActualProfile, @ProfileTestingEquip, @SurPreDryBulbTemp, @SurPreWetBulbTemp, @SurPreRelHumidity, @SurPreDewPoint, @SurPreTempOfSteel, @CoatingProduct, @ProducBatchNo, @ProductExpDate, @QuantityMixed, @ThinnerUsed, @QuantityOfThinner, @MixingRatio, @PaintTemp, @PaintPotLife, @TouchUpType, @MixingFinishTime, @PaintingWeatherRecTime, @PaintingDryBulbTemp, @PaintingWetBulbTemp, @PaintingRelHumidity, @PaintingDewPoint, @PaintingTempOfSteel, @PaintingStartTime1, @PaintingFinishTime1, @PaintingStartTime2, @PaintingFinishTime2, @SpecifiedFirmThickness, @ActualFirmThickness, @VisualCheck, @FinalCureCompleted, @CorrectiveAction, @InspectionComment, @OperatorSignature, @OperatorName, @CreatedDate, @ModifiedDate)"
        ' Everything that can fail is inside this Try: building parameters, the connection state
        ' check made by ExecuteNonQuery, and the server's execution. The Catch clauses below then
        ' report all of these failures the same way.
        Try
            ' Using disposes the command even when ExecuteNonQuery throws. The command only
            ' borrows scConnection, so the connection stays open for the caller's next call. If
            ' the connection is closed, ExecuteNonQuery throws InvalidOperationException, and the
            ' general Catch below wraps it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' CoatingID is not nullable and is always sent as given. The key comes from the
                ' caller and nothing here generates one. Inserting an ID that already exists makes
                ' the server reject the statement, and that error reaches the caller wrapped in
                ' ApplicationException.
                scCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                ' Every Nullable argument follows this pattern. If HasValue is False, the value is
                ' sent as DBNull.Value. A parameter whose Value is Nothing counts as not supplied,
                ' and the server rejects the statement. Because the column is named in the INSERT
                ' list, an explicit NULL also replaces any default the table defines for that
                ' column.
                If guidLocationID.HasValue = False Then
                    ' DBNull.Value is the marker SqlClient sends as SQL NULL. It is not the same
                    ' as Nothing, which would leave the parameter without a value.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Assigning the Nullable boxes its underlying Guid, so the parameter receives
                    ' a plain Guid rather than the wrapper.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' String arguments follow this pattern: only Nothing becomes NULL. A zero-length
                ' string is not Nothing, so it is stored as an empty value and is distinct from
                ' NULL when the row is queried later.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' No Size is set on NVarChar parameters, so SqlClient takes the length from
                    ' each value at run time. A string longer than the column is therefore not cut
                    ' down here, and the server decides what happens to it.
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                ' DateTime parameters follow this pattern. A date that was never set must arrive
                ' as Nothing, not as DateTime.MinValue. MinValue lies below the SQL datetime range
                ' and fails when the command executes.
                If dtCoatingDate.HasValue = False Then
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' SQL datetime stores time in steps of .000, .003 and .007 seconds. For
                    ' example, 10:00:00.001 is stored as 10:00:00.000, so a value read back may
                    ' differ slightly from the one passed in.
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                End If
                ' Bit columns have three states: True is stored as 1, False as 0, and no value as
                ' NULL. A reader of the table must handle the NULL case, which is separate from
                ' False.
                If blnUsedBristleBlaster.HasValue = False Then
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                End If
                If blnUsedPaintBrush.HasValue = False Then
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                End If
                If blnUsedPaintRoller.HasValue = False Then
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                End If
                If blnUsedPaintSprayer.HasValue = False Then
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                End If
                ' The free-text cleaning and defect fields are stored exactly as passed. No
                ' trimming or validation happens in this method.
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
                ' The solvent start and finish times are independent arguments. Either one may be
                ' NULL, and nothing here checks that the finish time comes after the start time.
                If dtSolventStartTime.HasValue = False Then
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                End If
                If dtSolventFinishTime.HasValue = False Then
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                End If
                If dtSurPreStartTime.HasValue = False Then
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                End If
                ' As with the solvent times, the surface preparation finish is not compared
                ' against its start. A finish earlier than the start is inserted without
                ' complaint.
                If dtSurPreFinishTime.HasValue = False Then
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                End If
                ' The method, abrasive, cleanliness and profile fields are plain nvarchar. The
                ' specified and actual values are stored side by side, and nothing here compares
                ' them.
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
                ' Readings such as dry bulb, wet bulb, humidity, dew point and steel temperature
                ' are stored as text, not numbers. The units and number format are whatever the
                ' caller passes, and nothing is parsed here, so "12.5" and "12,5" are both
                ' accepted.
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
                ' This parameter name and the column name are spelled exactly as in the table.
                ' Renaming either one alone breaks the match between the column list, the
                ' placeholder and this Add call.
                If strProducBatchNo Is Nothing Then
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                End If
                ' The product expiry date follows the same NULL rule as the other dates. It is not
                ' compared with CoatingDate, so an expired product is still recorded.
                If dtProductExpDate.HasValue = False Then
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                End If
                If strQuantityMixed Is Nothing Then
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                End If
                ' ThinnerUsed and QuantityOfThinner are written independently. A row can have
                ' ThinnerUsed = 0 together with a thinner quantity, or ThinnerUsed = NULL, and
                ' nothing here enforces that they agree.
                If blnThinnerUsed.HasValue = False Then
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                End If
                If strQuantityOfThinner Is Nothing Then
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                End If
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
                ' The mixing finish time and the weather recording time are each optional. They
                ' are sent as NULL separately from the painting readings that follow.
                If dtMixingFinishTime.HasValue = False Then
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                End If
                If dtPaintingWeatherRecTime.HasValue = False Then
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                End If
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
                ' Two painting sessions are recorded as separate start and finish pairs. Each of
                ' the four times can be NULL on its own, so a record with one session leaves the
                ' second pair NULL.
                If dtPaintingStartTime1.HasValue = False Then
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                End If
                If dtPaintingFinishTime1.HasValue = False Then
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                End If
                If dtPaintingStartTime2.HasValue = False Then
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                End If
                ' This is the last of the painting time values. As with the other pairs, finish is
                ' not checked against start.
                If dtPaintingFinishTime2.HasValue = False Then
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                End If
                ' The specified and actual thickness values are stored as text, side by side, with
                ' no comparison between them.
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
                ' VisualCheck is nullable and can be stored as NULL, unlike the cure flag that
                ' follows.
                If blnVisualCheck.HasValue = False Then
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                End If
                ' FinalCureCompleted is a plain Boolean, so there is no NULL branch. This column
                ' always receives 0 or 1, with False written as 0.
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
                ' The signature and operator name are stored exactly as passed. Nothing here ties
                ' either one to the connection's login.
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
                ' CreatedDate comes from the caller, not the server clock. Passing Nothing stores
                ' NULL, because the explicit NULL overrides any column default.
                If dtCreatedDate.HasValue = False Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' ModifiedDate follows the same rule. On a fresh insert, the caller decides
                ' whether it is NULL or equal to CreatedDate.
                If dtModifiedDate.HasValue = False Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' The row count that ExecuteNonQuery returns is discarded, so success simply means
                ' no exception was raised. The command runs on the caller's thread. No
                ' CommandTimeout is set, so the SqlCommand default of 30 seconds applies.
                scCommand.ExecuteNonQuery()

            End Using    ' using scCommand
        Catch exError As ThreadAbortException
            ' This clause must stay above Catch Exception, because Visual Basic uses the first
            ' matching clause. It keeps a thread abort out of the wrapping below. The bare Throw
            ' rethrows the same exception with its original stack trace.
            Throw
        Catch exError As Exception
            ' Every other failure, including a closed connection, a timeout, a duplicate key or a
            ' datetime overflow, is wrapped with the method name and the original message. The
            ' original exception is kept as InnerException, so a caller that needs the
            ' SqlException number must read it from there.
            Throw New System.ApplicationException( _
             "clsDBCoating.Insert: Error inserting record to table ""Coating"": " & exError.Message, _
             exError)
        End Try
    End Sub


#End Region

End Class

' Writes one coating inspection record to the Coating table in SQL Server with a single
' parameterized INSERT. The caller supplies every column value except the key. The key is
' generated here as a new Guid, bound alongside the other values and returned after the statement
' runs. Each optional input is mapped to DBNull when it is absent, so that column is stored as
' NULL; present values are bound with an explicit SQL type. A connection built from
' g_strConnectionString is opened for each call and released by Using blocks, and any failure
' other than a thread abort is rethrown as an ApplicationException that names this routine.
Imports System.Data.SqlClient

''' <summary>
''' Holds only a Shared routine, so callers use it without creating an instance. Friend limits it to
''' this assembly, and NotInheritable stops it from being subclassed.
''' </summary>
Friend NotInheritable Class clsDBCoating

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     Inserts a row into the "Coating" table. </summary>
    '''
    ''' <returns>
    '''     The new record's ID. </returns>
    ''' --------------------------------------------------------------------------------
    Public Shared Function Insert(ByVal guidLocationID As Guid?, _
                                  ByVal strPileNumber As String, _
                                  ByVal dtCoatingDate As Date?, _
                                  ByVal blnUsedBristleBlaster As Boolean?, _
                                  ByVal blnUsedPaintBrush As Boolean?, _
                                  ByVal blnUsedPaintRoller As Boolean?, _
                                  ByVal blnUsedPaintSprayer As Boolean?, _
                                  ByVal strSolventCleaning As String, _
                                  ByVal strSurfaceDefects As String, _
                                  ByVal dtSolventStartTime As Date?, _
                                  ByVal dtSolventFinishTime As Date?, _
                                  ByVal dtSurPreStartTime As Date?, _
                                  ByVal dtSurPreFinishTime As Date?, _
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
                                  ByVal dtProductExpDate As Date?, _
                                  ByVal strQuantityMixed As String, _
                                  ByVal blnThinnerUsed As Boolean?, _
                                  ByVal strQuantityOfThinner As String, _
                                  ByVal strMixingRatio As String, _
                                  ByVal strPaintTemp As String, _
                                  ByVal strPaintPotLife As String, _
                                  ByVal strTouchUpType As String, _
                                  ByVal dtMixingFinishTime As Date?, _
                                  ByVal dtPaintingWeatherRecTime As Date?, _
                                  ByVal strPaintingDryBulbTemp As String, _
                                  ByVal strPaintingWetBulbTemp As String, _
                                  ByVal strPaintingRelHumidity As String, _
                                  ByVal strPaintingDewPoint As String, _
                                  ByVal strPaintingTempOfSteel As String, _
                                  ByVal dtPaintingStartTime1 As Date?, _
                                  ByVal dtPaintingFinishTime1 As Date?, _
                                  ByVal dtPaintingStartTime2 As Date?, _
                                  ByVal dtPaintingFinishTime2 As Date?, _
                                  ByVal strSpecifiedFirmThickness As String, _
                                  ByVal strActualFirmThickness As String, _
                                  ByVal blnVisualCheck As Boolean?, _
                                  ByVal blnFinalCureCompleted As Boolean, _
                                  ByVal strCorrectiveAction As String, _
                                  ByVal strInspectionComment As String, _
                                  ByVal strOperatorSignature As String, _
                                  ByVal strOperatorName As String, _
                                  ByVal dtCreatedDate As Date?, _
                                  ByVal dtModifiedDate As Date?) As Guid

        ' Prefixed to wrapped error messages so a log shows which routine failed, giving text of
        ' the form clsDBCoating.Insert: Error inserting record to table "Coating": followed by the
        ' original message.
        Const THIS_PROC As String = "clsDBCoating.Insert"

        Dim strSQL As String
        ' Holds the generated key. The Return at the end is reached only when nothing in the Try
        ' threw, so a caller never receives a key for a row that failed to insert.
        Dim guidID As Guid

        ' Building the SQL, opening the connection, binding and executing all sit inside this one
        ' Try, so the same wrapping rule applies to a failure at any step.
        Try

            ' Each bracketed column lines up with a same-named @ placeholder in VALUES. SqlClient
            ' binds placeholders by name, so the Parameters.Add calls below may come in any order,
            ' but every placeholder needs exactly one matching parameter or the server rejects the
            ' statement. Adding a column means changing the column list, the VALUES list, the
            ' function signature and a binding block together. Values are never concatenated into
            ' this text, so quotes or brackets inside the inputs are stored as given.
            strSQL = "INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate]) " & _
                   "VALUES (@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, @UsedPaintBrush, @UsedPaintRoller, @UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, @SolventStartTime, @SolventFinishTime, @SurPreStartTime, @SurPreFinishTime, @SurPreMethod, @AbrasiveSize, @SpecifiedCleanliness, @ActualCleanliness, @SpecifiedProfile, @ActualProfile, @ProfileTestingEquip, @SurPreDryBulbTemp, @SurPreWetBulbTemp, @SurPreRelHumidity, @SurPreDewPoint, @SurPreTempOfSteel, @CoatingProduct, @ProducBatchNo, @ProductExpDate, @QuantityMixed, @ThinnerUsed, @QuantityOfThinner, @MixingRatio, @PaintTemp, @PaintPotLife, @TouchUpType, @MixingFinishTime, @PaintingWeatherRecTime, @PaintingDryBulbTemp, @PaintingWetBulbTemp, @PaintingRelHumidity, @PaintingDewPoint, @PaintingTempOfSteel, @PaintingStartTime1, @PaintingFinishTime1, @PaintingStartTime2, @PaintingFinishTime2, @SpecifiedFirmThickness, @ActualFirmThickness, @VisualCheck, @FinalCureCompleted, @CorrectiveAction, @InspectionComment, @OperatorSignature, @OperatorName, @CreatedDate, @ModifiedDate)"

            ' The key is created on the client before connecting. That way the routine needs no
            ' extra round trip, such as OUTPUT or SCOPE_IDENTITY, to learn it, and the same value
            ' is both bound as @CoatingID and returned.
            guidID = Guid.NewGuid

            ' The connection is opened per call and disposed at End Using even when an exception
            ' escapes, so no connection is held between calls.
            Using sqlConn As SqlConnection = New SqlConnection(g_strConnectionString)
                ' A bad connection string or an unreachable server throws here, and the general
                ' Catch wraps it exactly like a failed insert.
                sqlConn.Open()

                ' The command is disposed at its own End Using, before the connection is closed.
                Using sqlCmd As SqlCommand = New SqlCommand(strSQL, sqlConn)

                    ' Always bound with a value: the key has no Nothing case because it was
                    ' created just above.
                    sqlCmd.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidID

                    ' Nullable value-type inputs are tested with HasValue. A Guid? with no value
                    ' boxes to Nothing, and SqlClient treats a parameter whose Value is Nothing as
                    ' not supplied, so the statement would fail; DBNull.Value stores NULL instead.
                    If Not guidLocationID.HasValue Then
                        sqlCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' A Guid? that has a value boxes to its underlying Guid, which matches the
                        ' UniqueIdentifier parameter type.
                        sqlCmd.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If

                    ' Strings are checked only with Is Nothing, so an empty string is not treated
                    ' as missing. For example, strPileNumber = "" stores an empty string, while
                    ' Nothing stores NULL.
                    If strPileNumber Is Nothing Then
                        sqlCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' NVarChar is bound without a size, so SqlClient sizes the parameter from
                        ' the string's length rather than from the column definition.
                        sqlCmd.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    ' Date? values are bound as SqlDbType.DateTime, whose range begins in the year
                    ' 1753. A present date outside that range, such as Date.MinValue, makes
                    ' execution fail, and the error is wrapped like any other.
                    If Not dtCoatingDate.HasValue Then
                        sqlCmd.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                    End If

                    ' Tri-state flag: Nothing stores NULL, True stores bit 1 and False stores bit
                    ' 0, so a flag that was not recorded stays distinct from an explicit False.
                    If Not blnUsedBristleBlaster.HasValue Then
                        sqlCmd.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                    End If

                    ' Same tri-state rule as @UsedBristleBlaster. The four tool flags are bound
                    ' independently, so any combination, including several True on one record, is
                    ' stored as passed.
                    If Not blnUsedPaintBrush.HasValue Then
                        sqlCmd.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                    End If

                    If Not blnUsedPaintRoller.HasValue Then
                        sqlCmd.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                    End If

                    If Not blnUsedPaintSprayer.HasValue Then
                        sqlCmd.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                    End If

                    ' Free-text field, stored verbatim when present and as NULL when Nothing.
                    If strSolventCleaning Is Nothing Then
                        sqlCmd.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    End If

                    If strSurfaceDefects Is Nothing Then
                        sqlCmd.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    End If

                    ' Start and finish times are bound independently. Nothing here checks that a
                    ' finish follows its start, so the caller's values are stored as given.
                    If Not dtSolventStartTime.HasValue Then
                        sqlCmd.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                    End If

                    If Not dtSolventFinishTime.HasValue Then
                        sqlCmd.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                    End If

                    If Not dtSurPreStartTime.HasValue Then
                        sqlCmd.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                    End If

                    If Not dtSurPreFinishTime.HasValue Then
                        sqlCmd.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                    End If

                    If strSurPreMethod Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                    End If

                    If strAbrasiveSize Is Nothing Then
                        sqlCmd.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                    End If

                    ' Specified and actual values go into separate text columns, and no comparison
                    ' between them is made here.
                    If strSpecifiedCleanliness Is Nothing Then
                        sqlCmd.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                    End If

                    If strActualCleanliness Is Nothing Then
                        sqlCmd.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                    End If

                    If strSpecifiedProfile Is Nothing Then
                        sqlCmd.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                    End If

                    If strActualProfile Is Nothing Then
                        sqlCmd.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                    End If

                    If strProfileTestingEquip Is Nothing Then
                        sqlCmd.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                    End If

                    ' Weather readings are bound as text, not numbers. A reading such as "23.5" is
                    ' stored exactly as typed, with no unit conversion or range check in this
                    ' routine.
                    If strSurPreDryBulbTemp Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                    End If

                    If strSurPreWetBulbTemp Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                    End If

                    If strSurPreRelHumidity Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                    End If

                    If strSurPreDewPoint Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                    End If

                    If strSurPreTempOfSteel Is Nothing Then
                        sqlCmd.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                    End If

                    If strCoatingProduct Is Nothing Then
                        sqlCmd.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                    End If

                    If strProducBatchNo Is Nothing Then
                        sqlCmd.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                    End If

                    ' The expiry date is stored with its time part and is not compared with
                    ' dtCoatingDate here.
                    If Not dtProductExpDate.HasValue Then
                        sqlCmd.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                    End If

                    If strQuantityMixed Is Nothing Then
                        sqlCmd.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                    End If

                    ' ThinnerUsed and QuantityOfThinner are bound independently, so a NULL or
                    ' False flag can still be stored next to a quantity text.
                    If Not blnThinnerUsed.HasValue Then
                        sqlCmd.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                    End If

                    If strQuantityOfThinner Is Nothing Then
                        sqlCmd.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                    End If

                    If strMixingRatio Is Nothing Then
                        sqlCmd.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                    End If

                    If strPaintTemp Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                    End If

                    If strPaintPotLife Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                    End If

                    If strTouchUpType Is Nothing Then
                        sqlCmd.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                    End If

                    ' Same Nothing-to-NULL rule as the other dates. The mixing finish time and the
                    ' weather record time are separate columns with no ordering enforced between
                    ' them.
                    If Not dtMixingFinishTime.HasValue Then
                        sqlCmd.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                    End If

                    If Not dtPaintingWeatherRecTime.HasValue Then
                        sqlCmd.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                    End If

                    ' The painting-stage weather readings use the same text binding as the
                    ' surface-preparation readings, in their own columns.
                    If strPaintingDryBulbTemp Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                    End If

                    If strPaintingWetBulbTemp Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                    End If

                    If strPaintingRelHumidity Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                    End If

                    If strPaintingDewPoint Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                    End If

                    If strPaintingTempOfSteel Is Nothing Then
                        sqlCmd.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                    End If

                    ' The two painting sessions are separate start/finish pairs. A record with
                    ' only one session passes Nothing for the second pair, and those columns
                    ' become NULL.
                    If Not dtPaintingStartTime1.HasValue Then
                        sqlCmd.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                    End If

                    If Not dtPaintingFinishTime1.HasValue Then
                        sqlCmd.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                    End If

                    If Not dtPaintingStartTime2.HasValue Then
                        sqlCmd.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                    End If

                    If Not dtPaintingFinishTime2.HasValue Then
                        sqlCmd.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                    End If

                    ' Thickness values are text, like the cleanliness and profile pairs; the
                    ' specified and actual values are stored side by side without comparison.
                    If strSpecifiedFirmThickness Is Nothing Then
                        sqlCmd.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                    End If

                    If strActualFirmThickness Is Nothing Then
                        sqlCmd.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                    End If

                    ' Tri-state like the tool flags: Nothing stores NULL rather than False.
                    If Not blnVisualCheck.HasValue Then
                        sqlCmd.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                    End If

                    ' Unlike the other flags, this input is a plain Boolean, so there is no NULL
                    ' case: the column always gets 0 or 1, and a caller with no answer stores
                    ' False.
                    sqlCmd.Parameters.Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted

                    ' Corrective action and inspection comment are free text and follow the same
                    ' Nothing-to-NULL rule.
                    If strCorrectiveAction Is Nothing Then
                        sqlCmd.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                    End If

                    If strInspectionComment Is Nothing Then
                        sqlCmd.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If

                    ' The signature is bound as NVarChar text in whatever form the caller supplies
                    ' it.
                    If strOperatorSignature Is Nothing Then
                        sqlCmd.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                    End If

                    If strOperatorName Is Nothing Then
                        sqlCmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If

                    ' Audit dates come from the caller rather than the server clock, so Nothing
                    ' here stores NULL; this routine stamps no time itself.
                    If Not dtCreatedDate.HasValue Then
                        sqlCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    If Not dtModifiedDate.HasValue Then
                        sqlCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Runs the INSERT. The affected-row count it returns is ignored, and success
                    ' is judged only by the absence of an exception.
                    sqlCmd.ExecuteNonQuery()
                End Using

                ' Reached only when the insert succeeded. On an exception this line is skipped,
                ' and disposal at End Using closes the connection instead.
                sqlConn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown with Throw, which keeps the original exception and its
            ' stack. This clause must stay above Catch ex As Exception, because Catch clauses are
            ' tested in order and the general clause would otherwise wrap the abort.
            Throw
        Catch ex As Exception
            ' Every other failure, whether from Open, binding or execution, becomes an
            ' ApplicationException. Its message adds this routine's name and the table to the
            ' original text, and the original is kept as InnerException so callers can still reach
            ' the SqlException details.
            Throw New ApplicationException(THIS_PROC & ": " & _
                   "Error inserting record to table ""Coating"": " & _
                   ex.Message, ex)
        End Try

        ' Returned only after a successful insert; it equals the CoatingID value stored in the new
        ' row.
        Return guidID
    End Function

End Class

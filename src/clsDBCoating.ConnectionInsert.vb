' Writes one new row to the Coating table of a SQL Server database and returns the key it
' generated for that row. The single shared Insert method builds a fixed parameterised INSERT
' statement and binds each caller-supplied value to a named, typed parameter, turning absent
' values into database NULL. It runs that statement once on the caller's connection and keeps no
' state between calls. The caller owns and opens the connection; only the command object is
' created and disposed here. Failures other than a thread abort come back as an
' ApplicationException that names the method and the table.
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBCoating

#Region " Public Shared Methods "


    ''' <summary>
    ''' Takes one argument per Coating column except the key, which it creates itself, and returns
    ''' that key once the row is written. scConnection must already be open, because nothing here
    ''' opens or closes it, and it stays open afterwards for the caller to reuse or dispose.
    ''' Nullable arguments and Nothing strings are stored as NULL. blnFinalCureCompleted is a plain
    ''' Boolean, so that column always receives 1 or 0.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal guidLocationID As Guid?, ByVal strPileNumber As String, ByVal dtCoatingDate As Date?, ByVal blnUsedBristleBlaster As Boolean?, ByVal blnUsedPaintBrush As Boolean?, ByVal blnUsedPaintRoller As Boolean?, ByVal blnUsedPaintSprayer As Boolean?, ByVal strSolventCleaning As String, ByVal strSurfaceDefects As String, ByVal dtSolventStartTime As Date?, ByVal dtSolventFinishTime As Date?, ByVal dtSurPreStartTime As Date?, ByVal dtSurPreFinishTime As Date?, ByVal strSurPreMethod As String, ByVal strAbrasiveSize As String, ByVal strSpecifiedCleanliness As String, ByVal strActualCleanliness As String, ByVal strSpecifiedProfile As String, ByVal strActualProfile As String, ByVal strProfileTestingEquip As String, ByVal strSurPreDryBulbTemp As String, ByVal strSurPreWetBulbTemp As String, ByVal strSurPreRelHumidity As String, ByVal strSurPreDewPoint As String, ByVal strSurPreTempOfSteel As String, ByVal strCoatingProduct As String, ByVal strProducBatchNo As String, ByVal dtProductExpDate As Date?, ByVal strQuantityMixed As String, ByVal blnThinnerUsed As Boolean?, ByVal strQuantityOfThinner As String, ByVal strMixingRatio As String, ByVal strPaintTemp As String, ByVal strPaintPotLife As String, ByVal strTouchUpType As String, ByVal dtMixingFinishTime As Date?, ByVal dtPaintingWeatherRecTime As Date?, ByVal strPaintingDryBulbTemp As String, ByVal strPaintingWetBulbTemp As String, ByVal strPaintingRelHumidity As String, ByVal strPaintingDewPoint As String, ByVal strPaintingTempOfSteel As String, ByVal dtPaintingStartTime1 As Date?, ByVal dtPaintingFinishTime1 As Date?, ByVal dtPaintingStartTime2 As Date?, ByVal dtPaintingFinishTime2 As Date?, ByVal strSpecifiedFirmThickness As String, ByVal strActualFirmThickness As String, ByVal blnVisualCheck As Boolean?, ByVal blnFinalCureCompleted As Boolean, ByVal strCorrectiveAction As String, ByVal strInspectionComment As String, ByVal strOperatorSignature As String, ByVal strOperatorName As String, ByVal dtCreatedDate As Date?, ByVal dtModifiedDate As Date?) As Guid

        ' The Try covers both building and running the command. A failure at any step, such as a
        ' closed connection, a value conversion or a server error, therefore reaches the same two
        ' handlers below.
        Try

            'Create the record.

            Const CommandText As String = _
                "INSERT INTO [Coating] " & _
                "(" & _
                "[CoatingID], " & _
                "[LocationID], " & _
                "[PileNumber], " & _
                "[CoatingDate], " & _
                "[UsedBristleBlaster], " & _
                "[UsedPaintBrush], " & _
                "[UsedPaintRoller], " & _
                "[UsedPaintSprayer], " & _
                "[SolventCleaning], " & _
                "[SurfaceDefects], " & _
                "[SolventStartTime], " & _
                "[SolventFinishTime], " & _
                "[SurPreStartTime], " & _
                "[SurPreFinishTime], " & _
                "[SurPreMethod], " & _
                "[AbrasiveSize], " & _
                "[SpecifiedCleanliness], " & _
                "[ActualCleanliness], " & _
                "[SpecifiedProfile], " & _
                "[ActualProfile], " & _
                "[ProfileTestingEquip], " & _
                "[SurPreDryBulbTemp], " & _
                "[SurPreWetBulbTemp], " & _
                "[SurPreRelHumidity], " & _
                "[SurPreDewPoint], " & _
                "[SurPreTempOfSteel], " & _
                "[CoatingProduct], " & _
                "[ProducBatchNo], " & _
                "[ProductExpDate], " & _
                "[QuantityMixed], " & _
                "[ThinnerUsed], " & _
                "[QuantityOfThinner], " & _
                "[MixingRatio], " & _
                "[PaintTemp], " & _
                "[PaintPotLife], " & _
                "[TouchUpType], " & _
                "[MixingFinishTime], " & _
                "[PaintingWeatherRecTime], " & _
                "[PaintingDryBulbTemp], " & _
                "[PaintingWetBulbTemp], " & _
                "[PaintingRelHumidity], " & _
                "[PaintingDewPoint], " & _
                "[PaintingTempOfSteel], " & _
                "[PaintingStartTime1], " & _
                "[PaintingFinishTime1], " & _
                "[PaintingStartTime2], " & _
                "[PaintingFinishTime2], " & _
                "[SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], " & _
                "[VisualCheck], " & _
                "[FinalCureCompleted], " & _
                "[CorrectiveAction], " & _
                "[InspectionComment], " & _
                "[OperatorSignature], " & _
                "[OperatorName], " & _
                "[CreatedDate], " & _
                "[ModifiedDate]" & _
                ") " & _
                "VALUES " & _
                "(" & _
                "@CoatingID, " & _
                "@LocationID, " & _
                "@PileNumber, " & _
                "@CoatingDate, " & _
                "@UsedBristleBlaster, " & _
                "@UsedPaintBrush, " & _
                "@UsedPaintRoller, " & _
                "@UsedPaintSprayer, " & _
                "@SolventCleaning, " & _
                "@SurfaceDefects, " & _
                "@SolventStartTime, " & _
                "@SolventFinishTime, " & _
                "@SurPreStartTime, " & _
                "@SurPreFinishTime, " & _
                "@SurPreMethod, " & _
                "@AbrasiveSize, " & _
                "@SpecifiedCleanliness, " & _
                "@ActualCleanliness, " & _
                "@SpecifiedProfile, " & _
                "@ActualProfile, " & _
                "@ProfileTestingEquip, " & _
                "@SurPreDryBulbTemp, " & _
                "@SurPreWetBulbTemp, " & _
                "@SurPreRelHumidity, " & _
                "@SurPreDewPoint, " & _
                "@SurPreTempOfSteel, " & _
                "@CoatingProduct, " & _
                "@ProducBatchNo, " & _
                "@ProductExpDate, " & _
                "@QuantityMixed, " & _
                "@ThinnerUsed, " & _
                "@QuantityOfThinner, " & _
                "@MixingRatio, " & _
                "@PaintTemp, " & _
                "@PaintPotLife, " & _
                "@TouchUpType, " & _
                "@MixingFinishTime, " & _
                "@PaintingWeatherRecTime, " & _
                "@PaintingDryBulbTemp, " & _
                "@PaintingWetBulbTemp, " & _
                "@PaintingRelHumidity, " & _
                "@PaintingDewPoint, " & _
                "@PaintingTempOfSteel, " & _
                "@PaintingStartTime1, " & _
                "@PaintingFinishTime1, " & _
                "@PaintingStartTime2, " & _
                "@PaintingFinishTime2, " & _
                "@SpecifiedFirmThickness, " & _
                "@ActualFirmThickness, " & _
                "@VisualCheck, " & _
                "@FinalCureCompleted, " & _
                "@CorrectiveAction, " & _
                "@InspectionComment, " & _
                "@OperatorSignature, " & _
                "@OperatorName, " & _
                "@CreatedDate, " & _
                "@ModifiedDate" & _
                ")"

            ' The key is made on the client rather than by the database, so it can be returned at
            ' once with no second query to read it back. It is returned only after ExecuteNonQuery
            ' succeeds. If the insert throws, this value is dropped and never reaches the caller,
            ' so a retry gets a fresh key.
            Dim guidNewID As Guid = Guid.NewGuid

            ' No Transaction is assigned to this command, so the connection must not hold a
            ' pending local SqlTransaction, or ADO.NET refuses to execute it. Using disposes only
            ' the command at the end of the block, including when an exception leaves early; the
            ' connection is left untouched. Placeholders in CommandText are matched to parameters
            ' by name, not by position, so the Add calls below need not follow the column order.
            ' Every @-name in the VALUES list needs a matching Add, though, or the server rejects
            ' the statement.
            Using scCommand As New SqlCommand(CommandText, scConnection)

                ' @CoatingID is always bound from the generated Guid and never from an argument,
                ' so callers cannot choose the key of the row.
                scCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidNewID

                ' Each nullable argument follows the same two-way pattern: with no value,
                ' DBNull.Value is bound and SqlClient sends it as SQL NULL; otherwise the
                ' unwrapped value is bound. Every column is named in the INSERT, so a NULL sent
                ' this way is stored even where the table declares a default for that column.
                ' Leaving Value as Nothing instead of DBNull.Value would not do the same job,
                ' because SqlClient treats such a parameter as not supplied at all.
                If Not guidLocationID.HasValue Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    ' Any Guid is accepted here, and nothing in this method checks that it refers
                    ' to an existing location.
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID.Value
                End If

                ' Strings use a reference test instead of HasValue. Only Nothing becomes NULL; any
                ' other string, including one made only of spaces, is stored exactly as given.
                If strPileNumber Is Nothing Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    ' No Size is given for NVarChar, so SqlClient sizes the parameter from the
                    ' length of the string it carries. A string longer than the target column is
                    ' refused by the server rather than cut short, and the refusal reaches the
                    ' handler below as a wrapped error.
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If

                ' DateTime parameters map to the SQL Server datetime type, whose range is narrower
                ' than that of a .NET Date. A value below its lower bound, such as Date.MinValue,
                ' fails with an overflow when the command runs and ends up wrapped by the handler
                ' below.
                If Not dtCoatingDate.HasValue Then
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' datetime stores time only in steps of about three milliseconds. For example,
                    ' a time ending in .001 seconds is stored as .000, so a value read back may
                    ' differ slightly in its milliseconds from the one passed in.
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate.Value
                End If

                ' Bit parameters take True or False and store 1 or 0. The four tool flags are
                ' bound independently, so a row may record any mix of them, including all False or
                ' all NULL.
                If Not blnUsedBristleBlaster.HasValue Then
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster.Value
                End If

                If Not blnUsedPaintBrush.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush.Value
                End If

                If Not blnUsedPaintRoller.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller.Value
                End If

                If Not blnUsedPaintSprayer.HasValue Then
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer.Value
                End If

                ' Free-text fields such as these are neither trimmed nor reformatted here, so
                ' whatever the caller collected is written unchanged.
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

                ' The solvent start and finish times are bound separately, so either may be NULL
                ' while the other holds a value, and their order is not compared in this method.
                If Not dtSolventStartTime.HasValue Then
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime.Value
                End If

                If Not dtSolventFinishTime.HasValue Then
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime.Value
                End If

                If Not dtSurPreStartTime.HasValue Then
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime.Value
                End If

                If Not dtSurPreFinishTime.HasValue Then
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime.Value
                End If

                ' The method name is free text, not a lookup key, so two spellings of the same
                ' method are stored as two different values.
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

                ' Specified and actual values are stored as separate text columns, here for
                ' cleanliness and further down for profile and FirmThickness. This method never
                ' compares them; it only records both.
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

                ' Weather readings are bound as NVarChar rather than as numbers. A reading like
                ' 23.5 is therefore stored as the text "23.5", along with any unit or formatting
                ' the caller included, and no numeric range applies at this point.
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

                ' ProducBatchNo is spelled the same way in the column name, the placeholder and
                ' this parameter. All three must keep matching exactly, because renaming any one
                ' of them breaks the name binding.
                If strProducBatchNo Is Nothing Then
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                End If

                ' The expiry date is stored as given. This method does not compare it with the
                ' coating date or with any other time.
                If Not dtProductExpDate.HasValue Then
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate.Value
                End If

                If strQuantityMixed Is Nothing Then
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                End If

                ' ThinnerUsed and QuantityOfThinner are independent parameters. A thinner quantity
                ' can therefore be stored while ThinnerUsed is False or NULL, and the reverse; the
                ' insert does not tie one to the other.
                If Not blnThinnerUsed.HasValue Then
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed.Value
                End If

                If strQuantityOfThinner Is Nothing Then
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                End If

                ' A ratio such as 4:1 is kept as the text "4:1" and is never split into numbers
                ' here.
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

                ' Pot life arrives as text and MixingFinishTime as a date. Nothing here combines
                ' them, so no limit on how long the mixed paint stays usable is worked out or
                ' checked during the insert.
                If Not dtMixingFinishTime.HasValue Then
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime.Value
                End If

                If Not dtPaintingWeatherRecTime.HasValue Then
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime.Value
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

                ' The two painting start and finish pairs are bound one value at a time. The
                ' second pair may therefore be NULL while the first holds values, or any single
                ' time may be missing.
                If Not dtPaintingStartTime1.HasValue Then
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1.Value
                End If

                If Not dtPaintingFinishTime1.HasValue Then
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1.Value
                End If

                If Not dtPaintingStartTime2.HasValue Then
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2.Value
                End If

                If Not dtPaintingFinishTime2.HasValue Then
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2.Value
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

                ' VisualCheck is nullable, so it keeps three states: True stores 1, False stores
                ' 0, and no value stores NULL.
                If Not blnVisualCheck.HasValue Then
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck.Value
                End If

                ' Unlike every other flag here, this argument is a plain Boolean with no null
                ' case, so there is no DBNull branch. FinalCureCompleted is always written as 1 or
                ' 0, and a caller holding an unknown value has to choose one before calling.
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

                If strOperatorSignature Is Nothing Then
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                End If

                ' Operator name and signature are separate optional columns. Nothing here requires
                ' either one or checks that they agree.
                If strOperatorName Is Nothing Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If

                ' These timestamps come from the caller, not from the current time, so they
                ' reflect the caller's clock and time zone rather than the server's. Nothing
                ' stores NULL.
                If Not dtCreatedDate.HasValue Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate.Value
                End If

                If Not dtModifiedDate.HasValue Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate.Value
                End If

                ' ExecuteNonQuery sends the statement with all bound parameters in one round trip.
                ' Its returned count of affected rows is discarded, so success is judged only by
                ' the absence of an exception. A duplicate key, a missing column, or a value the
                ' column type cannot hold all throw here and are wrapped below.
                scCommand.ExecuteNonQuery()

            End Using

            ' This line is reached only after the insert finished without error and the Using
            ' block has disposed the command, so the key returned refers to the row this call
            ' wrote.
            Return guidNewID

        Catch ex As ThreadAbortException

            ' A bare Throw keeps the abort's own type and stack, so the general handler below does
            ' not turn a thread abort into an ApplicationException. The runtime raises a
            ' ThreadAbortException again at the end of any catch block anyway, so wrapping it
            ' would change nothing but the type the caller sees.
            Throw

        Catch ex As Exception

            ' Any other failure is wrapped, with the method name and table put in front of the
            ' original message and the original kept as InnerException. The doubled quotes produce
            ' literal quotes, so a closed connection gives a message starting clsDBCoating.Insert:
            ' Error inserting record to table "Coating": followed by SqlClient's own text. Callers
            ' that need SqlException details such as error numbers must read InnerException.
            Throw New ApplicationException("clsDBCoating.Insert: Error inserting record to table ""Coating"": " & ex.Message, ex)

        End Try

    End Function


#End Region

End Class

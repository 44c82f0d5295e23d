' Writes one coating inspection record into the Coating table as a single parameterized INSERT.
' The caller supplies an open connection and the transaction it belongs to, and this code neither
' commits nor rolls back. Each nullable argument becomes either its value or DBNull, so an unset
' field is stored as SQL NULL. Any database failure is rethrown as an ApplicationException that
' names the method and table and keeps the original error as its inner exception. A thread abort
' is the one case let through unwrapped.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating


#Region "MODIFICATION ITEMS"
    ''' <summary>
    ''' Builds and runs the INSERT for one row, binding one parameter per column from the argument
    ''' of matching name, and returns nothing. The caller owns both scConnection and stTransaction:
    ''' the connection must already be open, and stTransaction must be the transaction pending on it
    ''' (or Nothing if none is). The row only becomes permanent when the caller commits, so a caller
    ''' inserting several related rows can roll them all back together. guidCoatingID is the only
    ''' Guid argument that cannot be Nothing, and it is written exactly as given, with no id
    ''' generated here.
    ''' </summary>
    Public Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCoatingID As Guid, ByVal guidLocationID As System.Nullable(Of Guid), ByVal strPileNumber As String, ByVal dtCoatingDate As System.Nullable(Of Date), ByVal blnUsedBristleBlaster As System.Nullable(Of Boolean), ByVal blnUsedPaintBrush As System.Nullable(Of Boolean), ByVal blnUsedPaintRoller As System.Nullable(Of Boolean), ByVal blnUsedPaintSprayer As System.Nullable(Of Boolean), ByVal strSolventCleaning As String, ByVal strSurfaceDefects As String, ByVal dtSolventStartTime As System.Nullable(Of Date), ByVal dtSolventFinishTime As System.Nullable(Of Date), ByVal dtSurPreStartTime As System.Nullable(Of Date), ByVal dtSurPreFinishTime As System.Nullable(Of Date), ByVal strSurPreMethod As String, ByVal strAbrasiveSize As String, ByVal strSpecifiedCleanliness As String, ByVal strActualCleanliness As String, ByVal strSpecifiedProfile As String, ByVal strActualProfile As String, ByVal strProfileTestingEquip As String, ByVal strSurPreDryBulbTemp As String, ByVal strSurPreWetBulbTemp As String, ByVal strSurPreRelHumidity As String, ByVal strSurPreDewPoint As String, ByVal strSurPreTempOfSteel As String, ByVal strCoatingProduct As String, ByVal strProducBatchNo As String, ByVal dtProductExpDate As System.Nullable(Of Date), ByVal strQuantityMixed As String, ByVal blnThinnerUsed As System.Nullable(Of Boolean), ByVal strQuantityOfThinner As String, ByVal strMixingRatio As String, ByVal strPaintTemp As String, ByVal strPaintPotLife As String, ByVal strTouchUpType As String, ByVal dtMixingFinishTime As System.Nullable(Of Date), ByVal dtPaintingWeatherRecTime As System.Nullable(Of Date), ByVal strPaintingDryBulbTemp As String, ByVal strPaintingWetBulbTemp As String, ByVal strPaintingRelHumidity As String, ByVal strPaintingDewPoint As String, ByVal strPaintingTempOfSteel As String, ByVal dtPaintingStartTime1 As System.Nullable(Of Date), ByVal dtPaintingFinishTime1 As System.Nullable(Of Date), ByVal dtPaintingStartTime2 As System.Nullable(Of Date), ByVal dtPaintingFinishTime2 As System.Nullable(Of Date), ByVal strSpecifiedFirmThickness As String, ByVal strActualFirmThickness As String, ByVal blnVisualCheck As System.Nullable(Of Boolean), ByVal blnFinalCureCompleted As Boolean, ByVal strCorrectiveAction As String, ByVal strInspectionComment As String, ByVal strOperatorSignature As String, ByVal strOperatorName As String, ByVal dtCreatedDate As System.Nullable(Of Date), ByVal dtModifiedDate As System.Nullable(Of Date))
        Try
            ' The column list and the VALUES list must stay in the same order, because SQL Server
            ' pairs them by position. Each placeholder must also have a matching Parameters.Add
            ' below with the identical name. Adding a column means editing both lists, adding a
            ' parameter binding and adding an argument to the signature. A placeholder with no
            ' bound parameter makes execution fail, and that failure surfaces as the
            ' ApplicationException from the catch block. The SQL text is constant and every value
            ' travels as a parameter, so argument contents never change the statement itself.
            Dim strSQL As String = "INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], " & _
            "[CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], " & _
            "[SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], " & _
            "[SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], " & _
            "[SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], " & _
            "[SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], " & _
            "[ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], " & _
            "[PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], " & _
            "[PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], " & _
            "[PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], " & _
            "[SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], " & _
            "[InspectionComment], [OperatorSignature], [OperatorName], " & _
           "[CreatedDate], [ModifiedDate]) VALUES " & _
            "(@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, " & _
            "@UsedPaintBrush, @UsedPaintRoller, @UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, " & _
            "@SolventStartTime, @SolventFinishTime, @SurPreStartTime, @SurPreFinishTime, @SurPreMethod, " & _
            "@AbrasiveSize, @SpecifiedCleanliness, @ActualCleanliness, @SpecifiedProfile, @ActualProfile, " & _
            "@ProfileTestingEquip, @SurPreDryBulbTemp, @SurPreWetBulbTemp, @SurPreRelHumidity, @SurPreDewPoint, " & _
            "@SurPreTempOfSteel, @CoatingProduct, @ProducBatchNo, @ProductExpDate, @QuantityMixed, @ThinnerUsed, " & _
            "@QuantityOfThinner, @MixingRatio, @PaintTemp, @PaintPotLife, @TouchUpType, @MixingFinishTime, " & _
            "@PaintingWeatherRecTime, @PaintingDryBulbTemp, @PaintingWetBulbTemp, @PaintingRelHumidity, " & _
            "@PaintingDewPoint, @PaintingTempOfSteel, @PaintingStartTime1, @PaintingFinishTime1, @PaintingStartTime2, " & _
            "@PaintingFinishTime2, @SpecifiedFirmThickness, @ActualFirmThickness, @VisualCheck, @FinalCureCompleted, " & _
            "@CorrectiveAction, @InspectionComment, @OperatorSignature, @OperatorName, @CreatedDate, @ModifiedDate)"

            ' The transaction has to be passed to the command because SqlClient refuses to run a
            ' command on a connection with a pending local transaction unless the command is
            ' enlisted in it. The Using block disposes the command on both the success path and
            ' the exception path, while the connection and transaction stay open for the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Bind the variables to this command.
                scCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                ' For a Nullable(Of Guid), Is Nothing is true when it has no value. DBNull.Value
                ' is needed because a parameter whose Value is Nothing is treated as not supplied,
                ' not as NULL. For example, with no location chosen the LocationID column gets
                ' NULL; with a Guid supplied, that Guid is stored.
                If (guidLocationID Is Nothing) Then
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                End If
                ' Only a Nothing string becomes NULL. An empty string "" is not Nothing, so it is
                ' stored as an empty NVarChar value, and blank text stays distinguishable from
                ' missing text in the table. NVarChar parameters here carry no explicit size, so
                ' SqlClient sizes each one from the value it is given.
                If (strPileNumber Is Nothing) Then
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                ' DateTime parameters are limited to the SQL datetime range, which starts in the
                ' year 1753. A Date such as Date.MinValue would therefore make ExecuteNonQuery
                ' fail, and the failure surfaces as the ApplicationException from the catch block.
                ' The same holds for every DateTime binding below. The full Date and time is
                ' passed through unchanged, with no rounding or time-zone conversion here.
                If (dtCoatingDate Is Nothing) Then
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                End If
                ' Each of these tool flags is three-valued: True stores 1, False stores 0, and no
                ' value stores NULL. A caller can therefore record "not answered" separately from
                ' "not used".
                If (blnUsedBristleBlaster Is Nothing) Then
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                End If
                If (blnUsedPaintBrush Is Nothing) Then
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                End If
                If (blnUsedPaintRoller Is Nothing) Then
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                End If
                If (blnUsedPaintSprayer Is Nothing) Then
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                End If
                ' Free-text fields follow the same Nothing-to-NULL rule, with the text otherwise
                ' passed through unchanged.
                If (strSolventCleaning Is Nothing) Then
                    scCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                End If
                If (strSurfaceDefects Is Nothing) Then
                    scCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                End If
                ' Start and finish times are stored independently, and no check is made that a
                ' finish follows its start. A finish earlier than its start, or a finish with no
                ' start, is written as given.
                If (dtSolventStartTime Is Nothing) Then
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                End If
                If (dtSolventFinishTime Is Nothing) Then
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                End If
                If (dtSurPreStartTime Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                End If
                If (dtSurPreFinishTime Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                End If
                If (strSurPreMethod Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                End If
                If (strAbrasiveSize Is Nothing) Then
                    scCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                End If
                If (strSpecifiedCleanliness Is Nothing) Then
                    scCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                End If
                If (strActualCleanliness Is Nothing) Then
                    scCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                End If
                If (strSpecifiedProfile Is Nothing) Then
                    scCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                End If
                If (strActualProfile Is Nothing) Then
                    scCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                End If
                If (strProfileTestingEquip Is Nothing) Then
                    scCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                End If
                ' Environmental readings are bound as NVarChar, not as numbers. A value such as
                ' "18.5" is stored as that exact text with no parsing, so units, decimal
                ' separators and non-numeric entries all reach the table unchanged.
                If (strSurPreDryBulbTemp Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                End If
                If (strSurPreWetBulbTemp Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                End If
                If (strSurPreRelHumidity Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                End If
                If (strSurPreDewPoint Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                End If
                If (strSurPreTempOfSteel Is Nothing) Then
                    scCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                End If
                If (strCoatingProduct Is Nothing) Then
                    scCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                End If
                ' The parameter name keeps the same spelling as the ProducBatchNo column and
                ' placeholder. It must keep matching the placeholder in strSQL exactly, or the
                ' statement will fail at execution.
                If (strProducBatchNo Is Nothing) Then
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                End If
                ' The expiry date is stored as given. It is not compared with CoatingDate or the
                ' current date, so an expired product is still recorded.
                If (dtProductExpDate Is Nothing) Then
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                End If
                If (strQuantityMixed Is Nothing) Then
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                End If
                ' ThinnerUsed and QuantityOfThinner are bound independently. A quantity can be
                ' stored while ThinnerUsed is False or NULL, and the reverse is also possible.
                If (blnThinnerUsed Is Nothing) Then
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                End If
                If (strQuantityOfThinner Is Nothing) Then
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                End If
                If (strMixingRatio Is Nothing) Then
                    scCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                End If
                If (strPaintTemp Is Nothing) Then
                    scCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                End If
                If (strPaintPotLife Is Nothing) Then
                    scCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                End If
                If (strTouchUpType Is Nothing) Then
                    scCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                End If
                ' Mixing finish time and the weather record time are each bound on their own, with
                ' Nothing becoming NULL, just like the other DateTime values.
                If (dtMixingFinishTime Is Nothing) Then
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                End If
                If (dtPaintingWeatherRecTime Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                End If
                If (strPaintingDryBulbTemp Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                End If
                If (strPaintingWetBulbTemp Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                End If
                If (strPaintingRelHumidity Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                End If
                If (strPaintingDewPoint Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                End If
                If (strPaintingTempOfSteel Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                End If
                ' Painting times come in two start/finish pairs, numbered 1 and 2. Each of the
                ' four values is nullable on its own, so a record can have only the first pair
                ' filled and NULL for the second.
                If (dtPaintingStartTime1 Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                End If
                If (dtPaintingFinishTime1 Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                End If
                If (dtPaintingStartTime2 Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                End If
                If (dtPaintingFinishTime2 Is Nothing) Then
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                End If
                If (strSpecifiedFirmThickness Is Nothing) Then
                    scCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                End If
                If (strActualFirmThickness Is Nothing) Then
                    scCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                End If
                If (blnVisualCheck Is Nothing) Then
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                End If
                ' This is the one flag declared as a plain Boolean rather than Nullable, so it is
                ' always bound directly with no DBNull branch. The FinalCureCompleted column
                ' therefore always receives 0 or 1 from this method and is never NULL. A caller
                ' that leaves the value unset passes False, which is stored as 0.
                scCommand.Parameters.Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted
                If (strCorrectiveAction Is Nothing) Then
                    scCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                End If
                If (strInspectionComment Is Nothing) Then
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                End If
                If (strOperatorSignature Is Nothing) Then
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                End If
                If (strOperatorName Is Nothing) Then
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                End If
                ' CreatedDate and ModifiedDate come from the caller and are not stamped here. If
                ' the caller passes Nothing, the parameter is bound as DBNull, so these columns
                ' hold whatever timestamps the caller chose or NULL.
                If (dtCreatedDate Is Nothing) Then
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' This is the last binding. Order of Parameters.Add does not matter to SqlClient,
                ' because parameters are matched to placeholders by name, not by position.
                ' ExecuteNonQuery then runs the INSERT inside stTransaction. Its returned row
                ' count is not checked, so the method succeeds whenever no exception is raised.
                If (dtModifiedDate Is Nothing) Then
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If

                ' Run the query.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, not wrapped into an ApplicationException. Code
            ' further up that handles thread aborts therefore still sees the original exception
            ' type.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the method and table named in the message.
            ' Typical failures are a closed connection, a transaction not belonging to the
            ' connection, a constraint violation or an out-of-range date. The original exception
            ' is kept as InnerException, so a SqlException's number and details remain available
            ' to callers. The transaction is left untouched on failure, and rolling it back is the
            ' caller's job.
            Throw New ApplicationException( _
                "clsDBCoating.Insert: Error inserting record to table ""Coating"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

End Class

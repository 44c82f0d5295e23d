' Adds one inspection record to the Coating table as part of a database transaction that the
' caller has already opened. Insert creates the row's key in the client and binds every argument
' to a named parameter. Each missing value is sent as a database NULL. The key comes back only
' after the INSERT has run. Failures come back as an ApplicationException that keeps the original
' exception inside it, except for thread aborts, which pass through unchanged. Opening the
' connection and committing or rolling back the transaction are left to the caller.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBCoating

#Region " Insert Method "

    ''' <summary>
    ''' Insert expects scConnection to be open already and stTransaction to belong to that
    ''' connection. SqlCommand refuses to run when the transaction's connection does not match the
    ''' command's connection. Nullable arguments with no value, and strings that are Nothing, become
    ''' NULL in the row. Any other string is stored exactly as passed, with no trimming or checking.
    ''' Measurements such as temperatures, humidity, profile and thickness arrive as text and are
    ''' written as NVarChar, so no numeric parsing or unit conversion happens here.
    ''' </summary>
    Public Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
ByVal guidLocationID As System.Nullable(Of System.Guid), ByVal strPileNumber As String, _
ByVal dtCoatingDate As System.Nullable(Of Date), ByVal blnUsedBristleBlaster As System.Nullable(Of Boolean), _
ByVal blnUsedPaintBrush As System.Nullable(Of Boolean), ByVal blnUsedPaintRoller As System.Nullable(Of Boolean), _
ByVal blnUsedPaintSprayer As System.Nullable(Of Boolean), ByVal strSolventCleaning As String, _
ByVal strSurfaceDefects As String, ByVal dtSolventStartTime As System.Nullable(Of Date), _
ByVal dtSolventFinishTime As System.Nullable(Of Date), ByVal dtSurPreStartTime As System.Nullable(Of Date), _
ByVal dtSurPreFinishTime As System.Nullable(Of Date), ByVal strSurPreMethod As String, _
ByVal strAbrasiveSize As String, ByVal strSpecifiedCleanliness As String, _
ByVal strActualCleanliness As String, ByVal strSpecifiedProfile As String, ByVal strActualProfile As String, _
ByVal strProfileTestingEquip As String, ByVal strSurPreDryBulbTemp As String, ByVal strSurPreWetBulbTemp As String, _
ByVal strSurPreRelHumidity As String, ByVal strSurPreDewPoint As String, ByVal strSurPreTempOfSteel As String, _
ByVal strCoatingProduct As String, ByVal strProducBatchNo As String, ByVal dtProductExpDate As System.Nullable(Of Date), _
ByVal strQuantityMixed As String, ByVal blnThinnerUsed As System.Nullable(Of Boolean), _
ByVal strQuantityOfThinner As String, ByVal strMixingRatio As String, ByVal strPaintTemp As String, _
ByVal strPaintPotLife As String, ByVal strTouchUpType As String, ByVal dtMixingFinishTime As System.Nullable(Of Date), _
ByVal dtPaintingWeatherRecTime As System.Nullable(Of Date), ByVal strPaintingDryBulbTemp As String, ByVal strPaintingWetBulbTemp As String, _
ByVal strPaintingRelHumidity As String, ByVal strPaintingDewPoint As String, ByVal strPaintingTempOfSteel As String, _
ByVal dtPaintingStartTime1 As System.Nullable(Of Date), ByVal dtPaintingFinishTime1 As System.Nullable(Of Date), _
ByVal dtPaintingStartTime2 As System.Nullable(Of Date), ByVal dtPaintingFinishTime2 As System.Nullable(Of Date), _
ByVal strSpecifiedFirmThickness As String, ByVal strActualFirmThickness As String, _
ByVal blnVisualCheck As System.Nullable(Of Boolean), ByVal blnFinalCureCompleted As Boolean, _
ByVal strCorrectiveAction As String, ByVal strInspectionComment As String, _
ByVal strOperatorSignature As String, ByVal strOperatorName As String, ByVal dtCreatedDate As System.Nullable(Of Date), _
ByVal dtModifiedDate As System.Nullable(Of Date)) As System.Guid

        ' The column list and the VALUES list must stay in the same order, because SQL Server
        ' pairs them by position. Parameters are matched to the @ names by name, so the order of
        ' the Add calls below does not matter. Every @ name here still needs a matching Add. If
        ' one is missing, SQL Server reports that the parameter was not supplied, and the general
        ' Catch wraps that error.
        Const strStmt As String = _
"INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], " & _
"[UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], " & _
"[SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], " & _
"[SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], " & _
"[SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], " & _
"[QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
"[PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], " & _
"[PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], " & _
"[VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], " & _
"[CreatedDate], [ModifiedDate]) " & _
"VALUES (@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, @UsedPaintBrush, " & _
"@UsedPaintRoller, @UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, @SolventStartTime, @SolventFinishTime, " & _
"@SurPreStartTime, @SurPreFinishTime, @SurPreMethod, @AbrasiveSize, @SpecifiedCleanliness, @ActualCleanliness, " & _
"@SpecifiedProfile, @ActualProfile, @ProfileTestingEquip, @SurPreDryBulbTemp, @SurPreWetBulbTemp, @SurPreRelHumidity, " & _
"@SurPreDewPoint, @SurPreTempOfSteel, @CoatingProduct, @ProducBatchNo, @ProductExpDate, @QuantityMixed, @ThinnerUsed, " & _
"@QuantityOfThinner, @MixingRatio, @PaintTemp, @PaintPotLife, @TouchUpType, @MixingFinishTime, " & _
"@PaintingWeatherRecTime, @PaintingDryBulbTemp, @PaintingWetBulbTemp, @PaintingRelHumidity, @PaintingDewPoint, @PaintingTempOfSteel, " & _
"@PaintingStartTime1, @PaintingFinishTime1, @PaintingStartTime2, @PaintingFinishTime2, @SpecifiedFirmThickness, @ActualFirmThickness, " & _
"@VisualCheck, @FinalCureCompleted, @CorrectiveAction, @InspectionComment, @OperatorSignature, @OperatorName, " & _
"@CreatedDate, @ModifiedDate)"

        ' The key is created in the client, before the command runs, so the caller gets it back
        ' without reading it from the server. If the INSERT fails, this Guid is simply discarded,
        ' because the exception leaves the method before the Return.
        Dim guidCoatingID As System.Guid = System.Guid.NewGuid

        ' The Try covers both building the command and running it, so errors from either step
        ' reach the same Catch clauses.
        Try

            ' Passing stTransaction enlists the command in the caller's transaction. The Using
            ' disposes only the command, even when an exception is thrown. The connection and the
            ' transaction stay open for the caller to finish.
            Using scCommand As New SqlCommand(strStmt, scConnection, stTransaction)

                ' Each optional value is checked before it is assigned because of how SqlParameter
                ' treats a null Value. A Nullable with no value boxes to Nothing, and a parameter
                ' whose Value is Nothing is treated as not supplied rather than as NULL.
                ' DBNull.Value is what actually writes NULL. When HasValue is True, boxing gives
                ' the plain underlying value.
                With scCommand.Parameters
                    ' The generated key is always sent, so CoatingID is never NULL.
                    .Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    If guidLocationID.HasValue = False Then .Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else .Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' Only a Nothing reference becomes NULL. Any other string, whatever its
                    ' length, is sent as given. Because no Size is set, the parameter takes its
                    ' size from the length of the string.
                    If strPileNumber Is Nothing Then .Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' SqlDbType.DateTime accepts dates from 1753-01-01 onward and rounds times to
                    ' about three milliseconds. An earlier Date, such as the default 0001-01-01,
                    ' fails when the command runs and is reported through the general Catch.
                    If dtCoatingDate.HasValue = False Then .Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                    ' The Bit parameters allow three states per flag: True, False, or NULL when
                    ' the caller leaves it unset.
                    If blnUsedBristleBlaster.HasValue = False Then .Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value Else .Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                    If blnUsedPaintBrush.HasValue = False Then .Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value Else .Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                    If blnUsedPaintRoller.HasValue = False Then .Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value Else .Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                    If blnUsedPaintSprayer.HasValue = False Then .Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value Else .Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                    If strSolventCleaning Is Nothing Then .Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    If strSurfaceDefects Is Nothing Then .Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    If dtSolventStartTime.HasValue = False Then .Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                    If dtSolventFinishTime.HasValue = False Then .Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                    If dtSurPreStartTime.HasValue = False Then .Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                    If dtSurPreFinishTime.HasValue = False Then .Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                    If strSurPreMethod Is Nothing Then .Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                    If strAbrasiveSize Is Nothing Then .Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                    If strSpecifiedCleanliness Is Nothing Then .Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                    If strActualCleanliness Is Nothing Then .Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                    If strSpecifiedProfile Is Nothing Then .Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                    If strActualProfile Is Nothing Then .Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                    If strProfileTestingEquip Is Nothing Then .Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                    ' Weather readings for surface preparation are sent as NVarChar text. A value
                    ' such as "23.5" is stored as those characters, not as a number.
                    If strSurPreDryBulbTemp Is Nothing Then .Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                    If strSurPreWetBulbTemp Is Nothing Then .Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                    If strSurPreRelHumidity Is Nothing Then .Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                    If strSurPreDewPoint Is Nothing Then .Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                    If strSurPreTempOfSteel Is Nothing Then .Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                    If strCoatingProduct Is Nothing Then .Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                    If strProducBatchNo Is Nothing Then .Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                    ' The product expiry date goes through the same DateTime mapping as the other
                    ' dates, so it is subject to the same range limit.
                    If dtProductExpDate.HasValue = False Then .Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                    If strQuantityMixed Is Nothing Then .Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                    ' ThinnerUsed and QuantityOfThinner are bound independently. Nothing here
                    ' stops a quantity from being stored while ThinnerUsed is False or NULL.
                    If blnThinnerUsed.HasValue = False Then .Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value Else .Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                    If strQuantityOfThinner Is Nothing Then .Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                    If strMixingRatio Is Nothing Then .Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                    If strPaintTemp Is Nothing Then .Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                    If strPaintPotLife Is Nothing Then .Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                    If strTouchUpType Is Nothing Then .Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                    If dtMixingFinishTime.HasValue = False Then .Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                    ' The painting-stage readings mirror the surface-preparation ones, so the two
                    ' sets of weather values can be recorded at different times.
                    If dtPaintingWeatherRecTime.HasValue = False Then .Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                    If strPaintingDryBulbTemp Is Nothing Then .Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                    If strPaintingWetBulbTemp Is Nothing Then .Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                    If strPaintingRelHumidity Is Nothing Then .Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                    If strPaintingDewPoint Is Nothing Then .Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                    If strPaintingTempOfSteel Is Nothing Then .Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                    ' Two start/finish pairs are stored for the painting stage, and the second
                    ' pair may be NULL. This method does not check that a finish time comes after
                    ' its start time.
                    If dtPaintingStartTime1.HasValue = False Then .Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                    If dtPaintingFinishTime1.HasValue = False Then .Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                    If dtPaintingStartTime2.HasValue = False Then .Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                    If dtPaintingFinishTime2.HasValue = False Then .Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                    If strSpecifiedFirmThickness Is Nothing Then .Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                    If strActualFirmThickness Is Nothing Then .Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                    If blnVisualCheck.HasValue = False Then .Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value Else .Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                    ' This is the only flag taken as a plain Boolean rather than a Nullable, so
                    ' the column always receives True or False and never NULL.
                    .Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted
                    If strCorrectiveAction Is Nothing Then .Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                    If strInspectionComment Is Nothing Then .Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    If strOperatorSignature Is Nothing Then .Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                    If strOperatorName Is Nothing Then .Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else .Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    ' The created and modified dates are taken from the caller rather than stamped
                    ' here. If the caller passes no value, both columns are stored as NULL.
                    If dtCreatedDate.HasValue = False Then .Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If dtModifiedDate.HasValue = False Then .Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else .Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End With

                ' The row count that ExecuteNonQuery returns is not checked. The new row becomes
                ' visible to other connections only after the caller commits. If the caller rolls
                ' back, the Guid returned below points to no row.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This clause must stay above the general Catch, because Catch ex As Exception would
            ' also match a thread abort. Left in that order, an abort propagates as itself instead
            ' of being wrapped in an ApplicationException.
            Throw           ' Re-throw to let our caller handle it.

        Catch ex As Exception

            ' Every other failure ends up here, including a missing parameter, a date out of
            ' range, a duplicate key and a constraint violation. The message adds the method and
            ' table names, and the original exception is kept as InnerException so the
            ' SqlException details stay available. The transaction is not rolled back here, so the
            ' caller must do that.
            Throw New System.ApplicationException("clsDBCoating.Insert: Error inserting record to table ""Coating"": " & ex.Message, ex)

        End Try

        ' This line is reached only after ExecuteNonQuery has completed without throwing. The
        ' returned key is the same value that was bound to @CoatingID.
        Return guidCoatingID

    End Function

#End Region

End Class

' Writes and reads rows of the Coating table through ADO.NET. The first Update overload rewrites
' every column of one row, chosen by CoatingID, from a long list of arguments. The second builds
' its SET clause from whatever SqlParameters the caller passes, so only those columns change. Both
' run on a connection and optional transaction that the caller owns. GetDataRow opens and closes
' its own connection from the shared connection string and hands back the first row as a typed row
' object. Every failure except a thread abort leaves as an ApplicationException whose message
' names the method and table, with the original error as its inner exception.
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDBCoating

#Region " Public Shared Subs and Functions "

    ''' <summary>
    ''' Performs an update of the specified record in the Coating table.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use.</param>
    ''' <param name="stTransaction">The SqlTransaction to use (optional, ignored if Nothing).</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal guidCoatingID As System.Guid, _
                                       ByVal guidLocationID As System.Nullable(Of System.Guid), _
                                       ByVal strPileNumber As String, _
                                       ByVal dtCoatingDate As System.Nullable(Of System.DateTime), _
                                       ByVal blnUsedBristleBlaster As System.Nullable(Of Boolean), _
                                       ByVal blnUsedPaintBrush As System.Nullable(Of Boolean), _
                                       ByVal blnUsedPaintRoller As System.Nullable(Of Boolean), _
                                       ByVal blnUsedPaintSprayer As System.Nullable(Of Boolean), _
                                       ByVal strSolventCleaning As String, _
                                       ByVal strSurfaceDefects As String, _
                                       ByVal dtSolventStartTime As System.Nullable(Of System.DateTime), _
                                       ByVal dtSolventFinishTime As System.Nullable(Of System.DateTime), _
                                       ByVal dtSurPreStartTime As System.Nullable(Of System.DateTime), _
                                       ByVal dtSurPreFinishTime As System.Nullable(Of System.DateTime), _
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
                                       ByVal dtProductExpDate As System.Nullable(Of System.DateTime), _
                                       ByVal strQuantityMixed As String, _
                                       ByVal blnThinnerUsed As System.Nullable(Of Boolean), _
                                       ByVal strQuantityOfThinner As String, _
                                       ByVal strMixingRatio As String, _
                                       ByVal strPaintTemp As String, _
                                       ByVal strPaintPotLife As String, _
                                       ByVal strTouchUpType As String, _
                                       ByVal dtMixingFinishTime As System.Nullable(Of System.DateTime), _
                                       ByVal dtPaintingWeatherRecTime As System.Nullable(Of System.DateTime), _
                                       ByVal strPaintingDryBulbTemp As String, _
                                       ByVal strPaintingWetBulbTemp As String, _
                                       ByVal strPaintingRelHumidity As String, _
                                       ByVal strPaintingDewPoint As String, _
                                       ByVal strPaintingTempOfSteel As String, _
                                       ByVal dtPaintingStartTime1 As System.Nullable(Of System.DateTime), _
                                       ByVal dtPaintingFinishTime1 As System.Nullable(Of System.DateTime), _
                                       ByVal dtPaintingStartTime2 As System.Nullable(Of System.DateTime), _
                                       ByVal dtPaintingFinishTime2 As System.Nullable(Of System.DateTime), _
                                       ByVal strSpecifiedFirmThickness As String, _
                                       ByVal strActualFirmThickness As String, _
                                       ByVal blnVisualCheck As System.Nullable(Of Boolean), _
                                       ByVal blnFinalCureCompleted As Boolean, _
                                       ByVal strCorrectiveAction As String, _
                                       ByVal strInspectionComment As String, _
                                       ByVal strOperatorSignature As String, _
                                       ByVal strOperatorName As String, _
                                       ByVal dtCreatedDate As System.Nullable(Of System.DateTime), _
                                       ByVal dtModifiedDate As System.Nullable(Of System.DateTime) _
                                       )
        ' The statement runs on the caller's connection, which must already be open because
        ' nothing here opens it. Passing Nothing for stTransaction runs the command outside any
        ' transaction, and ADO.NET refuses to run a command that isn't enlisted in a transaction
        ' pending on its connection. The row count from ExecuteNonQuery is discarded, so a
        ' CoatingID that matches no row finishes without error and changes nothing.
        Try

            ' Prepare the command SQL.
            Const C_strCommand As String _
                = "UPDATE [Coating] SET [LocationID] = @LocationID, [PileNumber] = @PileNumber, [CoatingDate] = @CoatingDate, [UsedBristleBlaster] = @UsedBristleBlaster, [UsedPaintBrush] = @UsedPaintBrush, [UsedPaintRoller] = @UsedPaintRoller, [UsedPaintSprayer] = @UsedPaintSprayer, [SolventCleaning] = @SolventCleaning, [SurfaceDefects] = @SurfaceDefects, [SolventStartTime] = @SolventStartTime, [SolventFinishTime] = @SolventFinishTime, [SurPreStartTime] = @SurPreStartTime, [SurPreFinishTime] = @SurPreFinishTime, [SurPreMethod] = @SurPreMethod, [AbrasiveSize] = @AbrasiveSize, [SpecifiedCleanliness] = @SpecifiedCleanliness, [ActualCleanliness] = @ActualCleanliness, [SpecifiedProfile] = @SpecifiedProfile, [ActualProfile] = @ActualProfile, [ProfileTestingEquip] = @ProfileTestingEquip, [SurPreDryBulbTemp] = @SurPreDryBulbTemp, [SurPreWetBulbTemp] = @SurPreWetBulbTemp, [SurPreRelHumidity] = @SurPreRelHumidity, [SurPreDewPoint] = @SurPreDewPoint, [SurPreTempOfSteel] = @SurPreTempOfSteel, [CoatingProduct] = @CoatingProduct, [ProducBatchNo] = @ProducBatchNo, [ProductExpDate] = @ProductExpDate, [QuantityMixed] = @QuantityMixed, [ThinnerUsed] = @ThinnerUsed, [QuantityOfThinner] = @QuantityOfThinner, [MixingRatio] = @MixingRatio, [PaintTemp] = @PaintTemp, [PaintPotLife] = @PaintPotLife, [TouchUpType] = @TouchUpType, [MixingFinishTime] = @MixingFinishTime, [PaintingWeatherRecTime] = @PaintingWeatherRecTime, [PaintingDryBulbTemp] = @PaintingDryBulbTemp, [PaintingWetBulbTemp] = @PaintingWetBulbTemp, [PaintingRelHumidity] = @PaintingRelHumidity, [PaintingDewPoint] = @PaintingDewPoint, [PaintingTempOfSteel] = @PaintingTempOfSteel, [PaintingStartTime1] = @PaintingStartTime1, [PaintingFinishTime1] = @PaintingFinishTime1, [PaintingStartTime2] = @PaintingStartTime2, [PaintingFinishTime2] = @PaintingFinishTime2, [SpecifiedFirmThickness] = @SpecifiedFirmThickness, [ActualFirmThickness] = @ActualFirmThickness, [VisualCheck] = @VisualCheck, [FinalCureCompleted] = @FinalCureCompleted, [CorrectiveAction] = @CorrectiveAction, [InspectionComment] = @InspectionComment, [OperatorSignature] = @OperatorSignature, [OperatorName] = @OperatorName, [CreatedDate] = @CreatedDate, [ModifiedDate] = @ModifiedDate WHERE [CoatingID] = @CoatingID"

            ' Create the command.
            Using scCommand As New SqlCommand(C_strCommand, scConnection, stTransaction)

                ' Add parameters and set values.
                With scCommand.Parameters
                    ' The key is never NULL because System.Guid is a value type. It is used only
                    ' in the WHERE clause and is absent from the SET list, so this overload can't
                    ' change a row's primary key. Parameters are matched to the SQL placeholders
                    ' by name, so the order of the Add calls below doesn't need to follow the
                    ' column order in the statement.
                    .Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    ' Every nullable argument below gets the same two-way mapping: an empty
                    ' Nullable or a Nothing string becomes DBNull.Value, and anything else is sent
                    ' as it is. DBNull is required because a parameter whose Value is Nothing
                    ' counts as not supplied, and the statement would fail instead of storing
                    ' NULL.
                    If (guidLocationID Is Nothing) Then
                        .Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' A Nullable(Of Guid) that holds a value is boxed as its underlying Guid
                        ' when assigned to Value, so the UniqueIdentifier parameter receives a
                        ' plain Guid.
                        .Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    End If
                    ' Strings are tested only against Nothing, so an empty string is not turned
                    ' into NULL. Passing "" for strPileNumber stores an empty string, while
                    ' passing Nothing stores NULL.
                    If (strPileNumber Is Nothing) Then
                        .Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given to the NVarChar parameters, so ADO.NET takes the size
                        ' from each value; any length limit is enforced only by the column
                        ' definition on the server.
                        .Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' Dates are sent as SqlDbType.DateTime. A value outside the range that type
                    ' accepts, such as DateTime.MinValue (year 1), is refused when the command
                    ' runs and reaches the caller through the general handler below.
                    If (dtCoatingDate Is Nothing) Then
                        .Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                    End If
                    ' The Bit flags follow the same rule, so each can be stored in three states:
                    ' True, False, or NULL when the caller leaves the Nullable empty.
                    If (blnUsedBristleBlaster Is Nothing) Then
                        .Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                    End If
                    If (blnUsedPaintBrush Is Nothing) Then
                        .Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                    End If
                    If (blnUsedPaintRoller Is Nothing) Then
                        .Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                    End If
                    If (blnUsedPaintSprayer Is Nothing) Then
                        .Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                    End If
                    If (strSolventCleaning Is Nothing) Then
                        .Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    End If
                    If (strSurfaceDefects Is Nothing) Then
                        .Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    End If
                    ' Start and finish times are bound independently. Nothing here checks that a
                    ' finish time comes after its start time, so any such ordering must be kept by
                    ' the caller or by the database.
                    If (dtSolventStartTime Is Nothing) Then
                        .Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                    End If
                    If (dtSolventFinishTime Is Nothing) Then
                        .Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                    End If
                    If (dtSurPreStartTime Is Nothing) Then
                        .Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                    End If
                    If (dtSurPreFinishTime Is Nothing) Then
                        .Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                    End If
                    If (strSurPreMethod Is Nothing) Then
                        .Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                    End If
                    If (strAbrasiveSize Is Nothing) Then
                        .Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                    End If
                    If (strSpecifiedCleanliness Is Nothing) Then
                        .Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                    End If
                    If (strActualCleanliness Is Nothing) Then
                        .Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                    End If
                    If (strSpecifiedProfile Is Nothing) Then
                        .Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                    End If
                    If (strActualProfile Is Nothing) Then
                        .Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                    End If
                    If (strProfileTestingEquip Is Nothing) Then
                        .Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                    End If
                    ' Readings such as temperatures, humidity and dew point travel as text.
                    ' Whatever string the caller supplies, including units or an empty string, is
                    ' stored unchanged, with no numeric parsing on this side.
                    If (strSurPreDryBulbTemp Is Nothing) Then
                        .Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                    End If
                    If (strSurPreWetBulbTemp Is Nothing) Then
                        .Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                    End If
                    If (strSurPreRelHumidity Is Nothing) Then
                        .Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                    End If
                    If (strSurPreDewPoint Is Nothing) Then
                        .Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                    End If
                    If (strSurPreTempOfSteel Is Nothing) Then
                        .Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                    End If
                    If (strCoatingProduct Is Nothing) Then
                        .Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                    End If
                    ' Each parameter name must match its placeholder in C_strCommand exactly,
                    ' including the spelling ProducBatchNo used by the column. Renaming one
                    ' without the other leaves a placeholder undeclared, and the server rejects
                    ' the statement.
                    If (strProducBatchNo Is Nothing) Then
                        .Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                    End If
                    If (dtProductExpDate Is Nothing) Then
                        .Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                    End If
                    If (strQuantityMixed Is Nothing) Then
                        .Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                    End If
                    ' ThinnerUsed and QuantityOfThinner are written independently. A quantity can
                    ' be stored while the flag is False or NULL, because no consistency between
                    ' them is checked here.
                    If (blnThinnerUsed Is Nothing) Then
                        .Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                    End If
                    If (strQuantityOfThinner Is Nothing) Then
                        .Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                    End If
                    If (strMixingRatio Is Nothing) Then
                        .Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                    End If
                    If (strPaintTemp Is Nothing) Then
                        .Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                    End If
                    If (strPaintPotLife Is Nothing) Then
                        .Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                    End If
                    If (strTouchUpType Is Nothing) Then
                        .Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                    End If
                    If (dtMixingFinishTime Is Nothing) Then
                        .Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                    End If
                    If (dtPaintingWeatherRecTime Is Nothing) Then
                        .Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                    End If
                    If (strPaintingDryBulbTemp Is Nothing) Then
                        .Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                    End If
                    If (strPaintingWetBulbTemp Is Nothing) Then
                        .Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                    End If
                    If (strPaintingRelHumidity Is Nothing) Then
                        .Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                    End If
                    If (strPaintingDewPoint Is Nothing) Then
                        .Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                    End If
                    If (strPaintingTempOfSteel Is Nothing) Then
                        .Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                    End If
                    ' The two painting start and finish pairs map to separate columns. An unused
                    ' second pair is simply written as NULL, like any other missing value.
                    If (dtPaintingStartTime1 Is Nothing) Then
                        .Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                    End If
                    If (dtPaintingFinishTime1 Is Nothing) Then
                        .Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                    End If
                    If (dtPaintingStartTime2 Is Nothing) Then
                        .Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                    End If
                    If (dtPaintingFinishTime2 Is Nothing) Then
                        .Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                    End If
                    If (strSpecifiedFirmThickness Is Nothing) Then
                        .Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                    End If
                    If (strActualFirmThickness Is Nothing) Then
                        .Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                    End If
                    If (blnVisualCheck Is Nothing) Then
                        .Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        .Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                    End If
                    ' FinalCureCompleted is the only flag taken as a plain Boolean. It is
                    ' therefore always written as True or False, and this overload can never set
                    ' that column to NULL.
                    .Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted
                    If (strCorrectiveAction Is Nothing) Then
                        .Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                    End If
                    If (strInspectionComment Is Nothing) Then
                        .Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    End If
                    If (strOperatorSignature Is Nothing) Then
                        .Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                    End If
                    If (strOperatorName Is Nothing) Then
                        .Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    End If
                    ' The statement sets every column, so the audit dates are overwritten as well.
                    ' Passing Nothing for dtCreatedDate clears the stored creation date, which
                    ' means a caller editing a row must pass the existing values back in for every
                    ' field it wants to keep.
                    If (dtCreatedDate Is Nothing) Then
                        .Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    ' ModifiedDate is not filled in here; whatever the caller passes, including
                    ' Nothing, is what gets stored.
                    If (dtModifiedDate Is Nothing) Then
                        .Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                End With

                ' Run the query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught ahead of the general handler and rethrown unchanged.
            ' An aborting thread is therefore not turned into an ApplicationException, and code
            ' that watches for aborts still sees the original type.
            Throw

        Catch ex As Exception
            ' Any other failure, such as a closed connection, a constraint violation or an
            ' out-of-range date, is wrapped with the method and table prefixed to its message. The
            ' original exception stays available as InnerException for callers that need the
            ' SqlException details.
            Throw New ApplicationException( _
                "clsDBCoating.Update: Error updating record in table ""Coating"": " _
                & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Performs a partial update of the specified record in the Coating table.
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to use.</param>
    ''' <param name="stTransaction">The SqlTransaction to use (optional, ignored if Nothing).</param>
    ''' <param name="guidCoatingID">The primary key value of the record.</param>
    ''' <param name="aspParams">A list of parameters to update (names, values, and SqlDbTypes).</param>
    Public Shared Overloads Sub Update(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal guidCoatingID As System.Guid, _
                                       ByVal ParamArray aspParams() As SqlParameter)
        ' Create parameter and field lists.
        Dim listFields As New List(Of String)

        ' The Try begins before the name check, so the exception raised for a missing '@' is
        ' caught by the general handler and wrapped again. The caller then sees
        ' "clsDBCoating.Update: Error updating record in table "Coating": Parameter name missing
        ' leading '@'. Parameter: PileNumber".
        Try

            ' Generate the lists.
            For Each spCurrent As SqlParameter In aspParams
                ' Each parameter name doubles as the column name, so a parameter must be called
                ' '@' followed by the exact column name. Parameters are checked in array order,
                ' and the first bad one stops the loop before any SQL is built or sent.
                If Not (spCurrent.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' For example, '@PileNumber' yields the fragment "[PileNumber] = @PileNumber",
                    ' and fragments are joined with ", ". TrimStart strips every leading '@', not
                    ' just the first.
                    listFields.Add("[" & spCurrent.ParameterName.TrimStart("@"c) _
                                   & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' Prepare the command SQL.
            Dim strCommand As String _
                = "UPDATE [Coating] SET " _
                & String.Join(", ", listFields.ToArray()) _
                & " WHERE [CoatingID] = @CoatingID"

            ' Create the command.
            Using scCommand As New SqlCommand(strCommand, scConnection, stTransaction)

                ' Add parameters and set values.
                With scCommand.Parameters
                    ' An empty aspParams leaves the SET list empty, so the SQL reads "UPDATE
                    ' [Coating] SET  WHERE [CoatingID] = @CoatingID" and the server rejects it as
                    ' a wrapped ApplicationException. @CoatingID is always added here, so a caller
                    ' parameter with that name would appear twice in the command's parameters.
                    .Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    ' AddRange attaches the caller's own SqlParameter objects with the SqlDbType
                    ' and Value they already carry. To store NULL, a caller must set Value to
                    ' DBNull.Value, because Nothing counts as not supplied. A SqlParameter can
                    ' belong to only one SqlParameterCollection, so the same objects can't be
                    ' handed to a second call.
                    .AddRange(aspParams)
                End With

                ' Run the query.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDBCoating.Update: Error updating record in table ""Coating"": " _
                & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Get a strongly typed data row from the Coating table.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDBCoating.clsDrCoating

        ' The variable starts as Nothing so that an empty table returns Nothing rather than a row;
        ' callers must test for Nothing before reading fields.
        Dim drCoating As clsDBCoating.clsDrCoating = Nothing

        ' Unlike the Update overloads, this function opens its own connection from
        ' mdlDeclaration.g_strConnectionString. It does not join any transaction the caller holds
        ' on another connection.
        Try

            ' Prepare the command SQL.
            Const C_strSQL As String _
                = "SELECT [CoatingID], [LocationID], [PileNumber], [CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], [UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], [SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], [AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], [ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], [SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], [ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], [MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], [PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], [PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], [PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], [ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], [InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate] FROM [Coating]"

            ' Create the connection.
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create required ADO.NET objects.
                Using scCommand As New SqlCommand(C_strSQL, scConnection), _
                        sdaAdapter As New SqlDataAdapter(scCommand), _
                        dtCoating As New clsDBCoating.clsDtCoating()

                    ' Fill the datatable.
                    sdaAdapter.Fill(dtCoating)

                    ' Get the row if we got one.
                    If (dtCoating.Rows.Count > 0) Then
                        ' The SELECT has no WHERE or ORDER BY, so Fill loads every row of Coating,
                        ' and the row returned is whichever one the server sends first. DirectCast
                        ' succeeds only if clsDtCoating creates its rows as clsDrCoating;
                        ' otherwise an InvalidCastException is raised and wrapped below.
                        drCoating = DirectCast(dtCoating.Rows(0), clsDBCoating.clsDrCoating)
                    End If

                End Using

                ' Close the connection.
                scConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' The abort passes through unchanged here too, for the same reason as in the Update
            ' overloads.
            Throw

        Catch ex As Exception
            ' Failures here include an unreachable server or a bad connection string at Open, as
            ' well as errors from Fill. By the time this handler runs, the Using blocks have
            ' already disposed the command, adapter, table and connection.
            Throw New ApplicationException( _
                "clsDBCoating.GetDataRow: Error retrieving data from table ""Coating"": " _
                & ex.Message, ex)

        End Try

        ' This line is reached only when no exception occurred. It returns either the typed row,
        ' which still refers to the table it was filled into, or Nothing when Coating has no rows.
        Return (drCoating)

    End Function

#End Region

End Class

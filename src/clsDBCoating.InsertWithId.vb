' Inserts one row into the Coating table of a SQL Server database, taking every column value from
' the caller and binding each one as a named command parameter. The single shared Sub builds a
' fixed INSERT statement, opens a connection from the shared g_strConnectionString setting, and
' maps each argument to its parameter, turning Nothing into DBNull.Value so that the column
' receives SQL NULL. The statement runs once, inside a Using block that disposes the command and
' the connection. Any failure is rethrown as an ApplicationException that keeps the original as
' its InnerException, except ThreadAbortException, which passes through unchanged.
Option Strict On
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDBCoating

    ''' <summary>
    ''' Arguments follow the same order as the column list below, so a new column needs four
    ''' matching edits: a parameter here, a column name, a placeholder and an Add call. The row key
    ''' comes from the caller and is never generated here, so the Sub returns nothing. Every
    ''' argument may be Nothing except guidCoatingID and blnFinalCureCompleted, which are value
    ''' types. Dates use Nullable(Of DateTime), flags use Nullable(Of Boolean) and all other fields
    ''' are plain strings.
    ''' </summary>
    Public Shared Sub Insert(ByVal guidCoatingID As System.Guid,ByVal guidLocationID As System.Nullable(Of System.Guid),ByVal strPileNumber As String,ByVal dtCoatingDate As System.Nullable(Of DateTime),ByVal blnUsedBristleBlaster As System.Nullable(Of Boolean),ByVal blnUsedPaintBrush As System.Nullable(Of Boolean),ByVal blnUsedPaintRoller As System.Nullable(Of Boolean),ByVal blnUsedPaintSprayer As System.Nullable(Of Boolean),ByVal strSolventCleaning As String,ByVal strSurfaceDefects As String,ByVal dtSolventStartTime As System.Nullable(Of DateTime),ByVal dtSolventFinishTime As System.Nullable(Of DateTime),ByVal dtSurPreStartTime As System.Nullable(Of DateTime),ByVal dtSurPreFinishTime As System.Nullable(Of DateTime),ByVal strSurPreMethod As String,ByVal strAbrasiveSize As String,ByVal strSpecifiedCleanliness As String,ByVal strActualCleanliness As String,ByVal strSpecifiedProfile As String,ByVal strActualProfile As String,ByVal strProfileTestingEquip As String,ByVal strSurPreDryBulbTemp As String,ByVal strSurPreWetBulbTemp As String,ByVal strSurPreRelHumidity As String,ByVal strSurPreDewPoint As String,ByVal strSurPreTempOfSteel As String,ByVal strCoatingProduct As String,ByVal strProducBatchNo As String,ByVal dtProductExpDate As System.Nullable(Of DateTime),ByVal strQuantityMixed As String,ByVal blnThinnerUsed As System.Nullable(Of Boolean),ByVal strQuantityOfThinner As String,ByVal strMixingRatio As String,ByVal strPaintTemp As String,ByVal strPaintPotLife As String,ByVal strTouchUpType As String,ByVal dtMixingFinishTime As System.Nullable(Of DateTime),ByVal dtPaintingWeatherRecTime As System.Nullable(Of DateTime),ByVal strPaintingDryBulbTemp As String,ByVal strPaintingWetBulbTemp As String,ByVal strPaintingRelHumidity As String,ByVal strPaintingDewPoint As String,ByVal strPaintingTempOfSteel As String,ByVal dtPaintingStartTime1 As System.Nullable(Of DateTime),ByVal dtPaintingFinishTime1 As System.Nullable(Of DateTime),ByVal dtPaintingStartTime2 As System.Nullable(Of DateTime),ByVal dtPaintingFinishTime2 As System.Nullable(Of DateTime),ByVal strSpecifiedFirmThickness As String,ByVal strActualFirmThickness As String,ByVal blnVisualCheck As System.Nullable(Of Boolean),ByVal blnFinalCureCompleted As Boolean,ByVal strCorrectiveAction As String,ByVal strInspectionComment As String,ByVal strOperatorSignature As String,ByVal strOperatorName As String,ByVal dtCreatedDate As System.Nullable(Of DateTime),ByVal dtModifiedDate As System.Nullable(Of DateTime))
        ' One Try covers opening the connection, binding the parameters and executing, so a
        ' failure at any of these steps reaches the same handlers.
        Try
            ' The text is a constant, and values enter only through parameters, so a quote inside
            ' a field such as an inspection comment is sent as data. SqlClient matches parameters
            ' by name. Each @placeholder therefore needs exactly one Add call with the same
            ' spelling, whatever its position. A placeholder with no parameter makes the server
            ' reject the statement. The column lists and the VALUES lists must stay the same
            ' length and in the same order.
            Dim strSQL As String = "INSERT INTO [Coating] ([CoatingID], [LocationID], [PileNumber], " & _
                "[CoatingDate], [UsedBristleBlaster], [UsedPaintBrush], [UsedPaintRoller], " & _
                "[UsedPaintSprayer], [SolventCleaning], [SurfaceDefects], [SolventStartTime], " & _
                "[SolventFinishTime], [SurPreStartTime], [SurPreFinishTime], [SurPreMethod], " & _
                "[AbrasiveSize], [SpecifiedCleanliness], [ActualCleanliness], [SpecifiedProfile], " & _
                "[ActualProfile], [ProfileTestingEquip], [SurPreDryBulbTemp], [SurPreWetBulbTemp], " & _
                "[SurPreRelHumidity], [SurPreDewPoint], [SurPreTempOfSteel], [CoatingProduct], " & _
                "[ProducBatchNo], [ProductExpDate], [QuantityMixed], [ThinnerUsed], [QuantityOfThinner], " & _
                "[MixingRatio], [PaintTemp], [PaintPotLife], [TouchUpType], [MixingFinishTime], " & _
                "[PaintingWeatherRecTime], [PaintingDryBulbTemp], [PaintingWetBulbTemp], " & _
                "[PaintingRelHumidity], [PaintingDewPoint], [PaintingTempOfSteel], [PaintingStartTime1], " & _
                "[PaintingFinishTime1], [PaintingStartTime2], [PaintingFinishTime2], [SpecifiedFirmThickness], " & _
                "[ActualFirmThickness], [VisualCheck], [FinalCureCompleted], [CorrectiveAction], " & _
                "[InspectionComment], [OperatorSignature], [OperatorName], [CreatedDate], [ModifiedDate]) " & _
                "VALUES (@CoatingID, @LocationID, @PileNumber, @CoatingDate, @UsedBristleBlaster, @UsedPaintBrush, @UsedPaintRoller, " & _
                "@UsedPaintSprayer, @SolventCleaning, @SurfaceDefects, @SolventStartTime, " & _
                "@SolventFinishTime, @SurPreStartTime, @SurPreFinishTime, @SurPreMethod, " & _
                "@AbrasiveSize, @SpecifiedCleanliness, @ActualCleanliness, @SpecifiedProfile, " & _
                "@ActualProfile, @ProfileTestingEquip, @SurPreDryBulbTemp, @SurPreWetBulbTemp, " & _
                "@SurPreRelHumidity, @SurPreDewPoint, @SurPreTempOfSteel, @CoatingProduct, " & _
                "@ProducBatchNo, @ProductExpDate, @QuantityMixed, @ThinnerUsed, @QuantityOfThinner, " & _
                "@MixingRatio, @PaintTemp, @PaintPotLife, @TouchUpType, @MixingFinishTime, " & _
                "@PaintingWeatherRecTime, @PaintingDryBulbTemp, @PaintingWetBulbTemp, " & _
                "@PaintingRelHumidity, @PaintingDewPoint, @PaintingTempOfSteel, @PaintingStartTime1, " & _
                "@PaintingFinishTime1, @PaintingStartTime2, @PaintingFinishTime2, @SpecifiedFirmThickness, " & _
                "@ActualFirmThickness, @VisualCheck, @FinalCureCompleted, @CorrectiveAction, " & _
                "@InspectionComment, @OperatorSignature, @OperatorName, @CreatedDate, @ModifiedDate)"

            ' Using disposes the connection even when an exception is thrown partway through.
            ' Disposing also returns it to the connection pool.
            Using Connection As New SqlClient.SqlConnection(g_strConnectionString)
                ' Opening can fail on a bad connection string or an unreachable server. That error
                ' goes to the general Catch and is wrapped there.
                Connection.Open()
                ' The command is tied to the open connection and disposed before the connection
                ' is.
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, Connection)
                    ' The key is a non-nullable Guid, so it needs no Nothing check and is always
                    ' sent as a value.
                    SQLCommand.Parameters.Add("@CoatingID", SqlDbType.UniqueIdentifier).Value = guidCoatingID
                    ' Each nullable argument is checked before binding because SqlClient treats a
                    ' parameter whose Value is Nothing as "not supplied", and the statement then
                    ' fails. DBNull.Value is what produces a SQL NULL. Example: a Nullable(Of
                    ' Guid) with no value binds DBNull, and one holding a Guid binds that Guid.
                    If guidLocationID Is Nothing Then SQLCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else SQLCommand.Parameters.Add("@LocationID", SqlDbType.UniqueIdentifier).Value = guidLocationID
                    ' String parameters are added as NVarChar with no explicit size, so SqlClient
                    ' infers the size from the value. Only Nothing becomes NULL. A zero-length
                    ' string is sent as a zero-length string, and text longer than the column
                    ' allows makes the server raise an error.
                    If strPileNumber Is Nothing Then SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    ' SqlDbType.DateTime only accepts dates from 1753-01-01 through 9999-12-31. A
                    ' DateTime outside that range, such as New DateTime(1, 1, 1), fails when the
                    ' value is converted or sent, and ends up as the wrapped ApplicationException.
                    ' Stored times are rounded to the type's roughly 3 ms precision.
                    If dtCoatingDate Is Nothing Then SQLCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@CoatingDate", SqlDbType.DateTime).Value = dtCoatingDate
                    ' A Nullable(Of Boolean) gives a three-state Bit: True stores 1, False stores
                    ' 0, and Nothing stores NULL. This lets "not recorded" differ from "not used".
                    If blnUsedBristleBlaster Is Nothing Then SQLCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@UsedBristleBlaster", SqlDbType.Bit).Value = blnUsedBristleBlaster
                    If blnUsedPaintBrush Is Nothing Then SQLCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@UsedPaintBrush", SqlDbType.Bit).Value = blnUsedPaintBrush
                    If blnUsedPaintRoller Is Nothing Then SQLCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@UsedPaintRoller", SqlDbType.Bit).Value = blnUsedPaintRoller
                    If blnUsedPaintSprayer Is Nothing Then SQLCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@UsedPaintSprayer", SqlDbType.Bit).Value = blnUsedPaintSprayer
                    ' Free-text fields are stored verbatim. No trimming or validation is done
                    ' here.
                    If strSolventCleaning Is Nothing Then SQLCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SolventCleaning", SqlDbType.NVarChar).Value = strSolventCleaning
                    If strSurfaceDefects Is Nothing Then SQLCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurfaceDefects", SqlDbType.NVarChar).Value = strSurfaceDefects
                    ' Start and finish times are bound independently. Nothing here checks that a
                    ' finish time comes after its start time or that both are present.
                    If dtSolventStartTime Is Nothing Then SQLCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SolventStartTime", SqlDbType.DateTime).Value = dtSolventStartTime
                    If dtSolventFinishTime Is Nothing Then SQLCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SolventFinishTime", SqlDbType.DateTime).Value = dtSolventFinishTime
                    If dtSurPreStartTime Is Nothing Then SQLCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreStartTime", SqlDbType.DateTime).Value = dtSurPreStartTime
                    If dtSurPreFinishTime Is Nothing Then SQLCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreFinishTime", SqlDbType.DateTime).Value = dtSurPreFinishTime
                    If strSurPreMethod Is Nothing Then SQLCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreMethod", SqlDbType.NVarChar).Value = strSurPreMethod
                    If strAbrasiveSize Is Nothing Then SQLCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@AbrasiveSize", SqlDbType.NVarChar).Value = strAbrasiveSize
                    If strSpecifiedCleanliness Is Nothing Then SQLCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SpecifiedCleanliness", SqlDbType.NVarChar).Value = strSpecifiedCleanliness
                    If strActualCleanliness Is Nothing Then SQLCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ActualCleanliness", SqlDbType.NVarChar).Value = strActualCleanliness
                    If strSpecifiedProfile Is Nothing Then SQLCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SpecifiedProfile", SqlDbType.NVarChar).Value = strSpecifiedProfile
                    If strActualProfile Is Nothing Then SQLCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ActualProfile", SqlDbType.NVarChar).Value = strActualProfile
                    If strProfileTestingEquip Is Nothing Then SQLCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ProfileTestingEquip", SqlDbType.NVarChar).Value = strProfileTestingEquip
                    ' Temperatures, humidity and dew point are bound as NVarChar, not numbers, so
                    ' whatever text the caller formats is stored as is. No parsing or unit
                    ' conversion happens here.
                    If strSurPreDryBulbTemp Is Nothing Then SQLCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreDryBulbTemp", SqlDbType.NVarChar).Value = strSurPreDryBulbTemp
                    If strSurPreWetBulbTemp Is Nothing Then SQLCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreWetBulbTemp", SqlDbType.NVarChar).Value = strSurPreWetBulbTemp
                    If strSurPreRelHumidity Is Nothing Then SQLCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreRelHumidity", SqlDbType.NVarChar).Value = strSurPreRelHumidity
                    If strSurPreDewPoint Is Nothing Then SQLCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreDewPoint", SqlDbType.NVarChar).Value = strSurPreDewPoint
                    If strSurPreTempOfSteel Is Nothing Then SQLCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SurPreTempOfSteel", SqlDbType.NVarChar).Value = strSurPreTempOfSteel
                    If strCoatingProduct Is Nothing Then SQLCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@CoatingProduct", SqlDbType.NVarChar).Value = strCoatingProduct
                    If strProducBatchNo Is Nothing Then SQLCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ProducBatchNo", SqlDbType.NVarChar).Value = strProducBatchNo
                    ' The expiry date follows the same NULL and date-range rules as the other
                    ' DateTime parameters.
                    If dtProductExpDate Is Nothing Then SQLCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ProductExpDate", SqlDbType.DateTime).Value = dtProductExpDate
                    If strQuantityMixed Is Nothing Then SQLCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@QuantityMixed", SqlDbType.NVarChar).Value = strQuantityMixed
                    ' ThinnerUsed and QuantityOfThinner are bound separately. No rule here ties
                    ' one to the other, so any combination the caller passes is stored.
                    If blnThinnerUsed Is Nothing Then SQLCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ThinnerUsed", SqlDbType.Bit).Value = blnThinnerUsed
                    If strQuantityOfThinner Is Nothing Then SQLCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@QuantityOfThinner", SqlDbType.NVarChar).Value = strQuantityOfThinner
                    If strMixingRatio Is Nothing Then SQLCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@MixingRatio", SqlDbType.NVarChar).Value = strMixingRatio
                    If strPaintTemp Is Nothing Then SQLCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintTemp", SqlDbType.NVarChar).Value = strPaintTemp
                    If strPaintPotLife Is Nothing Then SQLCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintPotLife", SqlDbType.NVarChar).Value = strPaintPotLife
                    If strTouchUpType Is Nothing Then SQLCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@TouchUpType", SqlDbType.NVarChar).Value = strTouchUpType
                    ' MixingFinishTime is a DateTime, whereas PaintPotLife above it is text. Any
                    ' comparison between the two has to happen outside this Sub.
                    If dtMixingFinishTime Is Nothing Then SQLCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@MixingFinishTime", SqlDbType.DateTime).Value = dtMixingFinishTime
                    If dtPaintingWeatherRecTime Is Nothing Then SQLCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingWeatherRecTime", SqlDbType.DateTime).Value = dtPaintingWeatherRecTime
                    If strPaintingDryBulbTemp Is Nothing Then SQLCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingDryBulbTemp", SqlDbType.NVarChar).Value = strPaintingDryBulbTemp
                    If strPaintingWetBulbTemp Is Nothing Then SQLCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingWetBulbTemp", SqlDbType.NVarChar).Value = strPaintingWetBulbTemp
                    If strPaintingRelHumidity Is Nothing Then SQLCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingRelHumidity", SqlDbType.NVarChar).Value = strPaintingRelHumidity
                    If strPaintingDewPoint Is Nothing Then SQLCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingDewPoint", SqlDbType.NVarChar).Value = strPaintingDewPoint
                    If strPaintingTempOfSteel Is Nothing Then SQLCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingTempOfSteel", SqlDbType.NVarChar).Value = strPaintingTempOfSteel
                    ' There are two separate painting start and finish pairs. Either pair, or any
                    ' single member of a pair, can be NULL on its own.
                    If dtPaintingStartTime1 Is Nothing Then SQLCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingStartTime1", SqlDbType.DateTime).Value = dtPaintingStartTime1
                    If dtPaintingFinishTime1 Is Nothing Then SQLCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingFinishTime1", SqlDbType.DateTime).Value = dtPaintingFinishTime1
                    If dtPaintingStartTime2 Is Nothing Then SQLCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingStartTime2", SqlDbType.DateTime).Value = dtPaintingStartTime2
                    If dtPaintingFinishTime2 Is Nothing Then SQLCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@PaintingFinishTime2", SqlDbType.DateTime).Value = dtPaintingFinishTime2
                    ' Film thickness values, both specified and actual, are text like the other
                    ' measurements and are stored without comparison.
                    If strSpecifiedFirmThickness Is Nothing Then SQLCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@SpecifiedFirmThickness", SqlDbType.NVarChar).Value = strSpecifiedFirmThickness
                    If strActualFirmThickness Is Nothing Then SQLCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ActualFirmThickness", SqlDbType.NVarChar).Value = strActualFirmThickness
                    If blnVisualCheck Is Nothing Then SQLCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = DBNull.Value Else SQLCommand.Parameters.Add("@VisualCheck", SqlDbType.Bit).Value = blnVisualCheck
                    ' FinalCureCompleted is a plain Boolean, so it has no NULL case and always
                    ' stores 0 or 1. A caller that does not know the state still ends up writing
                    ' 0.
                    SQLCommand.Parameters.Add("@FinalCureCompleted", SqlDbType.Bit).Value = blnFinalCureCompleted
                    If strCorrectiveAction Is Nothing Then SQLCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@CorrectiveAction", SqlDbType.NVarChar).Value = strCorrectiveAction
                    If strInspectionComment Is Nothing Then SQLCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@InspectionComment", SqlDbType.NVarChar).Value = strInspectionComment
                    ' The signature is bound as NVarChar, so it must arrive already in text form.
                    If strOperatorSignature Is Nothing Then SQLCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@OperatorSignature", SqlDbType.NVarChar).Value = strOperatorSignature
                    If strOperatorName Is Nothing Then SQLCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = DBNull.Value Else SQLCommand.Parameters.Add("@OperatorName", SqlDbType.NVarChar).Value = strOperatorName
                    ' CreatedDate and ModifiedDate come from the caller rather than the server
                    ' clock. Passing Nothing sends an explicit NULL, and an explicit NULL in an
                    ' INSERT also overrides any column default.
                    If dtCreatedDate Is Nothing Then SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    If dtModifiedDate Is Nothing Then SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value Else SQLCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    ' The statement runs once. The affected-row count that ExecuteNonQuery returns
                    ' is not examined. Key or constraint violations, truncation and date overflow
                    ' all surface here as exceptions and go to the Catch blocks below.
                    SQLCommand.ExecuteNonQuery()
                End Using
                ' Close runs only on the success path. When an exception occurs, the enclosing
                ' Using still disposes and closes the connection.
                Connection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' ThreadAbortException is rethrown with Throw so its type and stack are kept and it is
            ' not wrapped by the general handler below. The runtime would re-raise it at the end
            ' of the Catch in any case.
            Throw
        Catch ex As Exception
            ' Every other error becomes an ApplicationException whose message names this method
            ' and the table, with the original exception kept as InnerException. Callers that need
            ' to react to a SqlException must look at InnerException, because the outer type is
            ' always ApplicationException.
            Throw New ApplicationException("clsDBCoating.Insert: Error inserting record to table ""Coating"": " & ex.Message, ex)
        End Try
    End Sub
End Class

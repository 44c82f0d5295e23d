' Writes one new row to the PileSchedule table using values supplied entirely by the caller,
' including the PileID Guid, which is never generated here. The caller's arguments are bound to a
' parameterized INSERT through one SqlParameter per column. The statement runs on a connection
' opened only for this call and closed again afterwards. Nothing is returned: success means
' ExecuteNonQuery completed. Any failure other than a thread abort reaches the caller as an
' ApplicationException that wraps the original error.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileSchedule

    ''' <summary>
    ''' Insert a record to database table "PileSchedule"
    ''' </summary>
    Public Shared Sub Insert(ByVal guidPileID As Guid, _
                             ByVal strPileNumber As String, _
                             ByVal strPredrillRequired As String, _
                             ByVal strPredrillDepth As String, _
                             ByVal strDrivingBands As String, _
                             ByVal strFixedFreeHead As String, _
                             ByVal strPileDiameter As String, _
                             ByVal strWallThickness As String, _
                             ByVal strEasting As String, _
                             ByVal strNorthing As String, _
                             ByVal strPilingPlatformLevel As String, _
                             ByVal strPileCutOffLevel As String, _
                             ByVal strPileEmbedment As String, _
                             ByVal strLevelAtUnderside As String, _
                             ByVal strCutOffLevelAbovePlatform As String, _
                             ByVal strVolume As String, _
                             ByVal strMinCoatingEmbedment As String, _
                             ByVal strMinBaseOfCoatingLevel As String, _
                             ByVal strTensionPlugLength As String, _
                             ByVal strRequiredTopOfSoilPlug As String, _
                             ByVal strTipElevation As String, _
                             ByVal strLength As String, _
                             ByVal strCoatingLength As String, _
                             ByVal dtCreatedDate As Global.System.Nullable(Of Date), _
                             ByVal strZone As String, _
                             ByVal strPileCapRef As String, _
                             ByVal strNoOfPiles As String, _
                             ByVal strPileReInfType As String, _
                             ByVal strAssumedTopOfPileRL As String, _
                             ByVal strProposedPitchedLength As String, _
                             ByVal strPileToeRL As String, _
                             ByVal strMaxTopPileRL As String, _
                             ByVal strNewPileLength As String, _
                             ByVal strPileLoad As String, _
                             ByVal strTargetDepth As String, _
                             ByVal strPileLayoutDrawing As String, _
                             ByVal dtModifiedDate As Global.System.Nullable(Of Date), _
                             ByVal blnIsActive As Boolean)
        ' The Try covers opening the connection, binding every parameter and executing the
        ' statement, so a failure at any of these stages is handled by the same Catch clauses
        ' below.
        Try

            'Get the SQL statement
            Dim strSQL As String = _
                "INSERT INTO [PileSchedule] " & _
                    "([PileID], " & _
                    "[PileNumber], " & _
                    "[PredrillRequired], " & _
                    "[PredrillDepth], " & _
                    "[DrivingBands], " & _
                    "[FixedFreeHead], " & _
                    "[PileDiameter], " & _
                    "[WallThickness], " & _
                    "[Easting], " & _
                    "[Northing], " & _
                    "[PilingPlatformLevel], " & _
                    "[PileCutOffLevel], " & _
                    "[PileEmbedment], " & _
                    "[LevelAtUnderside], " & _
                    "[CutOffLevelAbovePlatform], " & _
                    "[Volume], " & _
                    "[MinCoatingEmbedment], " & _
                    "[MinBaseOfCoatingLevel], " & _
                    "[TensionPlugLength], " & _
                    "[RequiredTopOfSoilPlug], " & _
                    "[TipElevation], " & _
                    "[Length], " & _
                    "[CoatingLength], " & _
                    "[CreatedDate], " & _
                    "[Zone], " & _
                    "[PileCapRef], " & _
                    "[NoOfPiles], " & _
                    "[PileReInfType], " & _
                    "[AssumedTopOfPileRL], " & _
                    "[ProposedPitchedLength], " & _
                    "[PileToeRL], " & _
                    "[MaxTopPileRL], " & _
                    "[NewPileLength], " & _
                    "[PileLoad], " & _
                    "[TargetDepth], " & _
                    "[PileLayoutDrawing], " & _
                    "[ModifiedDate], " & _
                    "[IsActive]) " & _
                "VALUES (@PileID, " & _
                        "@PileNumber, " & _
                        "@PredrillRequired, " & _
                        "@PredrillDepth, " & _
                        "@DrivingBands, " & _
                        "@FixedFreeHead, " & _
                        "@PileDiameter, " & _
                        "@WallThickness, " & _
                        "@Easting, " & _
                        "@Northing, " & _
                        "@PilingPlatformLevel, " & _
                        "@PileCutOffLevel, " & _
                        "@PileEmbedment, " & _
                        "@LevelAtUnderside, " & _
                        "@CutOffLevelAbovePlatform, " & _
                        "@Volume, " & _
                        "@MinCoatingEmbedment, " & _
                        "@MinBaseOfCoatingLevel, " & _
                        "@TensionPlugLength, " & _
                        "@RequiredTopOfSoilPlug, " & _
                        "@TipElevation, " & _
                        "@Length, " & _
                        "@CoatingLength, " & _
                        "@CreatedDate, " & _
                        "@Zone, " & _
                        "@PileCapRef, " & _
                        "@NoOfPiles, " & _
                        "@PileReInfType, " & _
                        "@AssumedTopOfPileRL, " & _
                        "@ProposedPitchedLength, " & _
                        "@PileToeRL, " & _
                        "@MaxTopPileRL, " & _
                        "@NewPileLength, " & _
                        "@PileLoad, " & _
                        "@TargetDepth, " & _
                        "@PileLayoutDrawing, " & _
                        "@ModifiedDate, " & _
                        "@IsActive)"

            'Open the connection
            Using sqlConnection As New SqlConnection(g_strConnectionString)
                ' The connection must be open before ExecuteNonQuery runs. A bad connection string
                ' or an unreachable server throws here, before any parameter is bound, and is
                ' wrapped by the general Catch.
                sqlConnection.Open()

                ' Each @Name placeholder in strSQL must have a parameter added under exactly the
                ' same name. SqlClient matches parameters by name, not by position, so the Add
                ' calls need not follow column order. Adding a column means changing three places:
                ' the Sub signature, both lists in strSQL, and a matching Add here.
                Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

                    'Add the parameters
                    sqlCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
                    ' The same pattern repeats for each nullable string column: a Nothing argument
                    ' is sent as DBNull.Value so the column receives SQL NULL. A parameter whose
                    ' Value is left as Nothing counts as not supplied, and the command then fails.
                    ' An empty string is not Nothing, so "" is stored as an empty string rather
                    ' than NULL.
                    If strPileNumber Is Nothing Then
                        ' DBNull.Value is the ADO.NET marker for a database NULL. For example,
                        ' calling Insert with strPileNumber = Nothing inserts a row whose
                        ' PileNumber is NULL.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No size is given for NVarChar, so SqlClient derives the parameter length
                        ' from the string itself. A value longer than the column allows is
                        ' rejected by the server at execute time, not here.
                        sqlCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If
                    ' Predrill values arrive as strings just like numeric-looking fields. No
                    ' parsing or validation happens in this method, so whatever text the caller
                    ' passes, such as "Yes" or "2.5", is stored verbatim.
                    If strPredrillRequired Is Nothing Then
                        sqlCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                    End If
                    If strPredrillDepth Is Nothing Then
                        sqlCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                    End If
                    If strDrivingBands Is Nothing Then
                        sqlCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                    End If
                    If strFixedFreeHead Is Nothing Then
                        sqlCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                    End If
                    ' Dimensions such as diameter and wall thickness are passed as text. Unit
                    ' handling and numeric formatting are entirely the caller's responsibility;
                    ' for example "914" and "914.0" are stored as different strings.
                    If strPileDiameter Is Nothing Then
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If
                    If strWallThickness Is Nothing Then
                        sqlCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                    End If
                    ' Easting and Northing are bound as NVarChar like the other measurements. Any
                    ' coordinate precision is preserved only as far as the caller's string
                    ' representation carries it.
                    If strEasting Is Nothing Then
                        sqlCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                    End If
                    If strNorthing Is Nothing Then
                        sqlCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                    End If
                    ' Level and embedment values follow the same Nothing-to-NULL rule. A caller
                    ' that wants a blank level stored as NULL must pass Nothing, not an empty
                    ' string.
                    If strPilingPlatformLevel Is Nothing Then
                        sqlCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                    End If
                    If strPileCutOffLevel Is Nothing Then
                        sqlCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                    End If
                    If strPileEmbedment Is Nothing Then
                        sqlCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                    End If
                    If strLevelAtUnderside Is Nothing Then
                        sqlCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                    End If
                    If strCutOffLevelAbovePlatform Is Nothing Then
                        sqlCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If
                    If strVolume Is Nothing Then
                        sqlCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                    End If
                    If strMinCoatingEmbedment Is Nothing Then
                        sqlCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                    End If
                    If strMinBaseOfCoatingLevel Is Nothing Then
                        sqlCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                    End If
                    If strTensionPlugLength Is Nothing Then
                        sqlCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                    End If
                    If strRequiredTopOfSoilPlug Is Nothing Then
                        sqlCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                    End If
                    If strTipElevation Is Nothing Then
                        sqlCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                    End If
                    If strLength Is Nothing Then
                        sqlCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If
                    If strCoatingLength Is Nothing Then
                        sqlCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                    End If
                    ' The date columns use Nullable(Of Date) instead of the string Nothing check.
                    ' HasValue = False maps to DBNull.Value, so an unset created date becomes SQL
                    ' NULL.
                    If Not dtCreatedDate.HasValue Then
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' Assigning a Nullable(Of Date) that has a value boxes the underlying
                        ' Date, so the parameter receives a plain Date. SqlDbType.DateTime cannot
                        ' hold dates before the year 1753, so a value such as Date.MinValue fails
                        ' on execute and surfaces as the wrapped ApplicationException.
                        sqlCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If
                    sqlCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                    ' The remaining text columns after CreatedDate use the same null mapping as
                    ' the earlier ones. Their order here does not need to match the INSERT column
                    ' list, because binding is by parameter name.
                    If strPileCapRef Is Nothing Then
                        sqlCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                    End If
                    If strNoOfPiles Is Nothing Then
                        sqlCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                    End If
                    If strPileReInfType Is Nothing Then
                        sqlCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                    End If
                    If strAssumedTopOfPileRL Is Nothing Then
                        sqlCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                    End If
                    ' Pitched length, toe level and the other pile-geometry values from here on
                    ' are also plain text. No value is compared with or derived from any other
                    ' argument before insertion.
                    If strProposedPitchedLength Is Nothing Then
                        sqlCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                    End If
                    If strPileToeRL Is Nothing Then
                        sqlCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                    End If
                    If strMaxTopPileRL Is Nothing Then
                        sqlCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                    End If
                    If strNewPileLength Is Nothing Then
                        sqlCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                    End If
                    If strPileLoad Is Nothing Then
                        sqlCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                    End If
                    If strTargetDepth Is Nothing Then
                        sqlCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If
                    ' PileLayoutDrawing is handled like the other strings. It is stored as
                    ' whatever text the caller supplies, with Nothing becoming NULL.
                    If strPileLayoutDrawing Is Nothing Then
                        sqlCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                    End If
                    ' ModifiedDate follows the same HasValue test as CreatedDate. An insert can
                    ' therefore leave ModifiedDate NULL, or set it to any value independently of
                    ' CreatedDate, since neither date is filled in or checked by this method.
                    If Not dtModifiedDate.HasValue Then
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If
                    ' IsActive is a non-nullable Boolean bound as Bit, so every inserted row gets
                    ' an explicit True (1) or False (0) and never NULL. After this binding,
                    ' ExecuteNonQuery sends the single INSERT. Its affected-row count is
                    ' discarded, and a row rejected by the table, for example by a key or
                    ' constraint violation, raises a SqlException instead.
                    sqlCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    'Execute the SQL statement
                    sqlCommand.ExecuteNonQuery()

                End Using
                ' The connection is closed after the command's Using block has disposed the
                ' command. If ExecuteNonQuery throws, this line is skipped, but leaving the outer
                ' Using still disposes and closes the connection.
                sqlConnection.Close()
            End Using

        Catch excThisException As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it keeps its own type. Callers that handle
            ' aborts therefore see it directly rather than wrapped in an ApplicationException like
            ' other errors.
            Throw
        Catch excThisException As Exception
            ' Every other exception, whether a SqlException, a timeout or a conversion error,
            ' becomes an ApplicationException. Its message begins with the method name and table,
            ' followed by the original message, for example: clsDBPileSchedule.Insert: Error
            ' inserting record to table "PileSchedule": <server message>. The original exception
            ' is kept as InnerException so callers can still inspect SQL error numbers.
            Throw New ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & excThisException.Message, excThisException)
        End Try
    End Sub


End Class

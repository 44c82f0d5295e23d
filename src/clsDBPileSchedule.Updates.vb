' Writes changes to one existing row of the PileSchedule table, found by its PileID GUID, through
' two overloads of the shared Update method. The first overload rewrites every column from a fixed
' list of typed arguments and sends Nothing as SQL NULL. The second builds its SET clause from
' whatever SqlParameter objects the caller passes, so only those columns change. Both open their
' own connection from g_strConnectionString, run a single parameterised UPDATE and close it again.
' Both turn any failure into an ApplicationException that carries the original exception, and let
' a thread abort pass through unchanged.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Collections.Generic

Partial Friend NotInheritable Class clsDBPileSchedule

    ''' <summary>Updates a record in the Pile Schedule table</summary>
    Public Shared Overloads Sub Update(ByVal guidPileID As Guid, _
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
                             ByVal dtCreatedDate As Date?, _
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
                             ByVal dtModifiedDate As Date?, _
                             ByVal blnIsActive As Boolean)

        ' Holds a fixed UPDATE that lists every column except PileID, so each call overwrites the
        ' whole row, not just the fields the caller means to change; values reach the statement
        ' only through the parameters added below.
        Dim strSQL As String

        ' Any failure from connecting, adding parameters or executing is wrapped by the catches
        ' below, and the Using blocks dispose the command and connection even on failure. An
        ' UPDATE whose PileID matches no row is not an error: the row count from ExecuteNonQuery
        ' is ignored and the call simply returns.
        Try

            ' SQL Statement to update existing record
            strSQL = "UPDATE [PileSchedule] " & _
                     "SET [PileNumber] = @PileNumber, " & _
                     "[PredrillRequired] = @PredrillRequired, " & _
                     "[PredrillDepth] = @PredrillDepth, " & _
                     "[DrivingBands] = @DrivingBands, " & _
                     "[FixedFreeHead] = @FixedFreeHead, " & _
                     "[PileDiameter] = @PileDiameter, " & _
                     "[WallThickness] = @WallThickness, " & _
                     "[Easting] = @Easting, " & _
                     "[Northing] = @Northing, " & _
                     "[PilingPlatformLevel] = @PilingPlatformLevel, " & _
                     "[PileCutOffLevel] = @PileCutOffLevel, " & _
                     "[PileEmbedment] = @PileEmbedment, " & _
                     "[LevelAtUnderside] = @LevelAtUnderside, " & _
                     "[CutOffLevelAbovePlatform] = @CutOffLevelAbovePlatform, " & _
                     "[Volume] = @Volume, " & _
                     "[MinCoatingEmbedment] = @MinCoatingEmbedment, " & _
                     "[MinBaseOfCoatingLevel] = @MinBaseOfCoatingLevel, " & _
                     "[TensionPlugLength] = @TensionPlugLength, " & _
                     "[RequiredTopOfSoilPlug] = @RequiredTopOfSoilPlug, " & _
                     "[TipElevation] = @TipElevation, " & _
                     "[Length] = @Length, " & _
                     "[CoatingLength] = @CoatingLength, " & _
                     "[CreatedDate] = @CreatedDate, " & _
                     "[Zone] = @Zone, " & _
                     "[PileCapRef] = @PileCapRef, " & _
                     "[NoOfPiles] = @NoOfPiles, " & _
                     "[PileReInfType] = @PileReInfType, " & _
                     "[AssumedTopOfPileRL] = @AssumedTopOfPileRL, " & _
                     "[ProposedPitchedLength] = @ProposedPitchedLength, " & _
                     "[PileToeRL] = @PileToeRL, " & _
                     "[MaxTopPileRL] = @MaxTopPileRL, " & _
                     "[NewPileLength] = @NewPileLength, " & _
                     "[PileLoad] = @PileLoad, " & _
                     "[TargetDepth] = @TargetDepth, " & _
                     "[PileLayoutDrawing] = @PileLayoutDrawing, " & _
                     "[ModifiedDate] = @ModifiedDate, " & _
                     "[IsActive] = @IsActive " & _
                     "WHERE [PileID] = @PileID"

            ' Create Instance of Connection Object
            Using myConnection As New SqlConnection(g_strConnectionString)

                ' Open Connection
                myConnection.Open()

                ' Create Command
                Using myCommand As New SqlCommand(strSQL, myConnection)

                    ' Add Parameters
                    myCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
                    ' SqlClient treats a parameter whose Value is Nothing as not supplied and
                    ' fails the command, so each Nothing string is mapped to DBNull.Value, which
                    ' writes SQL NULL into that column instead.
                    If strPileNumber Is Nothing Then
                        myCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' No Size is given for NVarChar, so SqlClient sizes the parameter from the
                        ' string's own length; only Nothing becomes NULL, and any other string,
                        ' including an empty one, is stored exactly as passed.
                        myCommand.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strPredrillRequired Is Nothing Then
                        myCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                    End If

                    If strPredrillDepth Is Nothing Then
                        myCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                    End If

                    If strDrivingBands Is Nothing Then
                        myCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                    End If

                    If strFixedFreeHead Is Nothing Then
                        myCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                    End If

                    If strPileDiameter Is Nothing Then
                        myCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' Measurements such as diameter and wall thickness travel as NVarChar text
                        ' with no numeric parsing here, so for example "1.20" and "1.2" are stored
                        ' as two different strings.
                        myCommand.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If

                    If strWallThickness Is Nothing Then
                        myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                    End If

                    If strEasting Is Nothing Then
                        myCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' Coordinates are also sent as plain text; no format or range check is
                        ' made before the value is written.
                        myCommand.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                    End If

                    If strNorthing Is Nothing Then
                        myCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                    End If

                    If strPilingPlatformLevel Is Nothing Then
                        myCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' Levels follow the same rule: Nothing clears the column, and any other
                        ' text replaces what was stored.
                        myCommand.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                    End If

                    If strPileCutOffLevel Is Nothing Then
                        myCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                    End If

                    If strPileEmbedment Is Nothing Then
                        myCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                    End If

                    If strLevelAtUnderside Is Nothing Then
                        myCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                    End If

                    If strCutOffLevelAbovePlatform Is Nothing Then
                        myCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        ' Each If/Else adds the parameter exactly once under the name the SET
                        ' clause uses, so the placeholders in strSQL and the parameter collection
                        ' always match one to one.
                        myCommand.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If

                    If strVolume Is Nothing Then
                        myCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                    End If

                    If strMinCoatingEmbedment Is Nothing Then
                        myCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                    End If

                    If strMinBaseOfCoatingLevel Is Nothing Then
                        myCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                    End If

                    If strTensionPlugLength Is Nothing Then
                        myCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                    End If

                    If strRequiredTopOfSoilPlug Is Nothing Then
                        myCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                    End If

                    If strTipElevation Is Nothing Then
                        myCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                    End If

                    If strLength Is Nothing Then
                        myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If

                    If strCoatingLength Is Nothing Then
                        myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                    End If

                    ' Nullable dates use HasValue rather than Is Nothing. Because CreatedDate is
                    ' in the unconditional SET list, passing no value here clears the row's
                    ' existing creation date to NULL.
                    If Not dtCreatedDate.HasValue Then
                        myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        ' A date outside the range SqlDbType.DateTime can hold raises an error
                        ' only when the command executes, and that error is then wrapped by the
                        ' general catch below.
                        myCommand.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    myCommand.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                    If strPileCapRef Is Nothing Then
                        myCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                    End If

                    If strNoOfPiles Is Nothing Then
                        myCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                    End If

                    If strPileReInfType Is Nothing Then
                        myCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                    End If

                    ' The RL fields are handled like the other strings: text in, text stored, with
                    ' Nothing mapped to NULL.
                    If strAssumedTopOfPileRL Is Nothing Then
                        myCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                    End If

                    If strProposedPitchedLength Is Nothing Then
                        myCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                    End If

                    If strPileToeRL Is Nothing Then
                        myCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                    End If

                    If strMaxTopPileRL Is Nothing Then
                        myCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                    End If

                    If strNewPileLength Is Nothing Then
                        myCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                    End If

                    If strPileLoad Is Nothing Then
                        myCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                    End If

                    If strTargetDepth Is Nothing Then
                        myCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If

                    ' This is the last nullable string; everything from PileNumber down to here
                    ' follows the same Nothing-to-DBNull rule.
                    If strPileLayoutDrawing Is Nothing Then
                        myCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                    End If

                    ' The modified date is not stamped here; the caller supplies it, and Nothing
                    ' clears the column to NULL.
                    If Not dtModifiedDate.HasValue Then
                        myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Bit takes True as 1 and False as 0. Because the argument is a plain Boolean,
                    ' every call sets IsActive and can never clear it to NULL.
                    myCommand.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' Execute Query
                    myCommand.ExecuteNonQuery()

                End Using

                ' Close Connection
                myConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Rethrows a thread abort untouched so it is not turned into an ApplicationException.
            ' This catch must stay before the general one, which would otherwise match it first.
            Throw

        Catch ex As Exception

            ' Prefixes the method and table to the original message and keeps the original
            ' exception as InnerException, so the server error is still reachable by callers.
            Throw New ApplicationException("clsDBPileSchedule.Update: " & _
                                           "Error updating record in table ""PileSchedule"": " & _
                                           ex.Message, ex)

        End Try

    End Sub

    ''' <summary>Update a record in the Pile Schedule table</summary>
    Public Shared Overloads Sub Update(ByVal guidPileID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        ' Collects one "[Column] = @Column" fragment for each parameter passed in, in the order
        ' the caller supplied them.
        Dim strSetList As New List(Of String)
        ' Built at run time from the parameter names, unlike the fixed text in the other overload.
        Dim strSQL As String

        ' Validation failures thrown inside this loop are caught by the general catch below, so
        ' callers see them wrapped with the method prefix like any database error.
        Try

            ' Build the SQL statement. Upon entry, aspParams contains
            ' information about the values to update. Recreate this
            ' list, but only include the column names.
            For Each sp As SqlParameter In aspParams
                ' The leading '@' is required because each name serves twice: as the placeholder
                ' in the statement, and, with the '@' removed, as the column name.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                   sp.ParameterName)
                End If
                ' Each name is pasted into the SQL text as a column name, so only letters, digits
                ' and underscores are accepted; for example "@Pile Load" is rejected for its
                ' space, and a ']' would otherwise alter the bracketed identifier. TrimStart
                ' removes every leading '@', not only the first.
                If Not sp.ParameterName.TrimStart("@"c).All(Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then
                    ' Includes the offending name in the message to help callers find which
                    ' parameter was built wrongly.
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & _
                                                   sp.ParameterName)
                End If
                ' For example, a parameter named "@PileLoad" yields the fragment "[PileLoad] =
                ' @PileLoad", so the column must have exactly the same name as the parameter
                ' without its '@'.
                strSetList.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & _
                               sp.ParameterName)
            Next
            ' With parameters "@PileLoad" and "@Zone" this gives "UPDATE [PileSchedule] SET
            ' [PileLoad] = @PileLoad, [Zone] = @Zone WHERE [PileID] = @PileID". With no parameters
            ' at all it gives "SET  WHERE ...", which the server rejects, and that rejection
            ' reaches the caller as an ApplicationException.
            strSQL = _
                "UPDATE [PileSchedule] " & _
                "SET " & String.Join(", ", strSetList.ToArray()) & " " & _
                "WHERE [PileID] = @PileID"

            ' Create Instance of Connection Object
            Using myConnection As New SqlConnection(g_strConnectionString)

                ' Open Connection
                myConnection.Open()

                ' Create Command
                Using myCommand As New SqlCommand(strSQL, myConnection)

                    ' Add parameters to update
                    myCommand.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = _
                        guidPileID
                    ' Appends the caller's parameters after @PileID with their types and values
                    ' exactly as the caller set them, including any DBNull. A caller parameter
                    ' also named "@PileID", or two parameters with the same name, makes the server
                    ' reject the duplicate when the command runs.
                    myCommand.Parameters.AddRange(aspParams)

                    ' Execute Query
                    myCommand.ExecuteNonQuery()

                End Using

                ' Close Connection
                myConnection.Close()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException

            ' Lets a thread abort escape unwrapped, in the same position before the general catch
            ' as in the other overload.
            Throw

        Catch ex As Exception

            ' Every other error is wrapped here, including the name checks from the loop above, so
            ' a bad parameter name arrives with this prefix in front of its own message.
            Throw New ApplicationException("clsDBPileSchedule.Update: " & _
                                           "Error updating record in table ""PileSchedule"": " & _
                                           ex.Message, ex)

        End Try

    End Sub

End Class

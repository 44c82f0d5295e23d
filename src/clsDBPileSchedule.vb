' Reads and writes rows of the PileSchedule table through SqlClient. One Insert binds all
' thirty-eight columns, and two wrappers call it, passing NULL (or an empty zone) for the columns
' their sheet layout does not carry. The read methods look only at rows with IsActive = 1. They
' take a pile's area from its zone or from the text before the first "-" of its number, so an area
' returned by GetPileAreaList can be passed back to GetFullPileNumber as the prefix. Each query
' opens its own connection from g_strConnectionString. Any failure other than a thread abort is
' rewrapped in an ApplicationException that names the method.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileSchedule

    ''' <summary>
    ''' Writes one row and returns the key it generated. Every value except the key, the two dates
    ''' and IsActive is bound as NVarChar text, including the measurements and coordinates. The
    ''' table therefore keeps whatever number format the caller passes, and nothing here parses or
    ''' checks it.
    ''' </summary>
    Public Shared Function Insert(ByVal strPileNumber As String, ByVal strPredrillRequired As String, ByVal strPredrillDepth As String, ByVal strDrivingBands As String, ByVal strFixedFreeHead As String, ByVal strPileDiameter As String, ByVal strWallThickness As String, ByVal strEasting As String, ByVal strNorthing As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strPileEmbedment As String, ByVal strLevelAtUnderside As String, ByVal strCutOffLevelAbovePlatform As String, ByVal strVolume As String, ByVal strMinCoatingEmbedment As String, ByVal strMinBaseOfCoatingLevel As String, ByVal strTensionPlugLength As String, ByVal strRequiredTopOfSoilPlug As String, ByVal strTipElevation As String, ByVal strLength As String, ByVal strCoatingLength As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal strZone As String, ByVal strPileCapRef As String, ByVal strNoOfPiles As String, ByVal strPileReInfType As String, ByVal strAssumedTopOfPileRL As String, ByVal strProposedPitchedLength As String, ByVal strPileToeRL As String, ByVal strMaxTopPileRL As String, ByVal strNewPileLength As String, ByVal strPileLoad As String, ByVal strTargetDepth As String, ByVal strPileLayoutDrawing As String, ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean) As Guid

        Dim strSQL As String
        Dim gdPileID As Guid

        Try
            ' The column list and the VALUES list must stay in the same order as each other. The
            ' parameters bound below can be added in any order, because SqlClient matches them to
            ' the statement by name.
            strSQL = "INSERT INTO [PileSchedule] " & _
            "([PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive]) " & _
            "VALUES (@PileID, @PileNumber, @PredrillRequired, @PredrillDepth, @DrivingBands, @FixedFreeHead, @PileDiameter, @WallThickness, @Easting, @Northing, @PilingPlatformLevel, @PileCutOffLevel, @PileEmbedment, @LevelAtUnderside, @CutOffLevelAbovePlatform, @Volume, @MinCoatingEmbedment, @MinBaseOfCoatingLevel, @TensionPlugLength, @RequiredTopOfSoilPlug, @TipElevation, @Length, @CoatingLength, @CreatedDate, @Zone, @PileCapRef, @NoOfPiles, @PileReInfType, @AssumedTopOfPileRL, @ProposedPitchedLength, @PileToeRL, @MaxTopPileRL, @NewPileLength, @PileLoad, @TargetDepth, @PileLayoutDrawing, @ModifiedDate, @IsActive)"

            ' The key is created in code before the connection opens, so it is known without
            ' reading it back. It reaches the caller only when ExecuteNonQuery returns without
            ' throwing.
            gdPileID = Guid.NewGuid

            ' Each call gets its own connection. Using disposes it even when a step below throws,
            ' before the Catch blocks wrap the error.
            Using cnDP As New SqlConnection(g_strConnectionString)
                cnDP.Open()

                Using cmdDP As New SqlCommand(strSQL, cnDP)
                    cmdDP.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = gdPileID

                    ' Each optional text column follows this pattern. A Nothing argument becomes
                    ' DBNull, so the column is NULL, but an empty string is stored as an empty
                    ' string. The read methods below wrap columns in ISNULL(...,'') so they treat
                    ' both alike.
                    If strPileNumber Is Nothing Then
                        cmdDP.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    End If

                    If strPredrillRequired Is Nothing Then
                        cmdDP.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                    End If

                    If strPredrillDepth Is Nothing Then
                        cmdDP.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                    End If

                    If strDrivingBands Is Nothing Then
                        cmdDP.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                    End If

                    If strFixedFreeHead Is Nothing Then
                        cmdDP.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                    End If

                    If strPileDiameter Is Nothing Then
                        cmdDP.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    End If

                    If strWallThickness Is Nothing Then
                        cmdDP.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                    End If

                    If strEasting Is Nothing Then
                        cmdDP.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                    End If

                    If strNorthing Is Nothing Then
                        cmdDP.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                    End If

                    If strPilingPlatformLevel Is Nothing Then
                        cmdDP.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                    End If

                    If strPileCutOffLevel Is Nothing Then
                        cmdDP.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                    End If

                    If strPileEmbedment Is Nothing Then
                        cmdDP.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                    End If

                    If strLevelAtUnderside Is Nothing Then
                        cmdDP.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                    End If

                    If strCutOffLevelAbovePlatform Is Nothing Then
                        cmdDP.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                    End If

                    If strVolume Is Nothing Then
                        cmdDP.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                    End If

                    If strMinCoatingEmbedment Is Nothing Then
                        cmdDP.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                    End If

                    If strMinBaseOfCoatingLevel Is Nothing Then
                        cmdDP.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                    End If

                    If strTensionPlugLength Is Nothing Then
                        cmdDP.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                    End If

                    If strRequiredTopOfSoilPlug Is Nothing Then
                        cmdDP.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                    End If

                    If strTipElevation Is Nothing Then
                        cmdDP.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                    End If

                    If strLength Is Nothing Then
                        cmdDP.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                    End If

                    If strCoatingLength Is Nothing Then
                        cmdDP.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                    End If

                    ' A date without a value becomes NULL; otherwise the DateTime is stored as SQL
                    ' datetime. A value before 1753 is outside that type's range, so it fails here
                    ' and comes back as the wrapped exception below.
                    If Not dtCreatedDate.HasValue Then
                        cmdDP.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                    End If

                    ' Zone is bound exactly as passed, with no Nothing-to-DBNull step, unlike the
                    ' text columns around it. The Valbedex wrapper passes an empty string here. An
                    ' empty zone makes GetPileAreaList fall back to the prefix of the pile number.
                    cmdDP.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone

                    If strPileCapRef Is Nothing Then
                        cmdDP.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                    End If

                    If strNoOfPiles Is Nothing Then
                        cmdDP.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                    End If

                    If strPileReInfType Is Nothing Then
                        cmdDP.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                    End If

                    If strAssumedTopOfPileRL Is Nothing Then
                        cmdDP.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                    End If

                    If strProposedPitchedLength Is Nothing Then
                        cmdDP.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                    End If

                    If strPileToeRL Is Nothing Then
                        cmdDP.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                    End If

                    If strMaxTopPileRL Is Nothing Then
                        cmdDP.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                    End If

                    If strNewPileLength Is Nothing Then
                        cmdDP.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                    End If

                    If strPileLoad Is Nothing Then
                        cmdDP.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                    End If

                    If strTargetDepth Is Nothing Then
                        cmdDP.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                    End If

                    If strPileLayoutDrawing Is Nothing Then
                        cmdDP.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                    End If

                    If Not dtModifiedDate.HasValue Then
                        cmdDP.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdDP.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                    End If

                    ' Rows inserted with False are never returned by any read method in this
                    ' class, because all of them filter on IsActive = 1.
                    cmdDP.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                    ' The affected-row count is not checked. A conversion, length or constraint
                    ' error from the server surfaces as an exception and is wrapped by the second
                    ' Catch.
                    cmdDP.ExecuteNonQuery()
                End Using
                cnDP.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than wrapped, so code that handles
            ' aborts still sees its own exception type.
            Throw
        Catch ex2 As Exception
            ' Every other failure, including a failure to open the connection, is rethrown with
            ' the method and table named and the original kept as InnerException. No GUID is
            ' returned in that case.
            Throw New ApplicationException("clsDBPileSchedule.Insert: Error inserting record to table ""PileSchedule"": " & ex2.Message, ex2)
        End Try

        Return gdPileID

    End Function

    ''' <summary>
    ''' Inserts a pile from the Valbedex schedule sheet through Insert: the sheet's columns plus
    ''' the coating length, the two dates and IsActive. The zone is stored empty and the other
    ''' columns as NULL.
    ''' </summary>
    Public Shared Function InsertPileScheduleForValbeDex(ByVal strPileNumber As String, ByVal strPredrillRequired As String, ByVal strPredrillDepth As String, ByVal strDrivingBands As String, ByVal strFixedFreeHead As String, ByVal strPileDiameter As String, ByVal strWallThickness As String, ByVal strEasting As String, ByVal strNorthing As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strPileEmbedment As String, ByVal strLevelAtUnderside As String, ByVal strCutOffLevelAbovePlatform As String, ByVal strVolume As String, ByVal strMinCoatingEmbedment As String, ByVal strMinBaseOfCoatingLevel As String, ByVal strTensionPlugLength As String, ByVal strRequiredTopOfSoilPlug As String, ByVal strTipElevation As String, ByVal strLength As String, ByVal strCoatingLength As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean) As Guid

        ' Arguments are positional and almost all are String, so a shifted argument would compile
        ' and land in the wrong column. The empty string sits in the zone slot, and the eleven
        ' Nothings cover PileCapRef through PileLayoutDrawing. With an empty zone, these piles are
        ' listed and matched by the text before the first "-" of their number.
        Return Insert(strPileNumber, strPredrillRequired, strPredrillDepth, strDrivingBands, strFixedFreeHead, strPileDiameter, strWallThickness, strEasting, strNorthing, strPilingPlatformLevel, strPileCutOffLevel, strPileEmbedment, strLevelAtUnderside, strCutOffLevelAbovePlatform, strVolume, strMinCoatingEmbedment, strMinBaseOfCoatingLevel, strTensionPlugLength, strRequiredTopOfSoilPlug, strTipElevation, strLength, strCoatingLength, dtCreatedDate, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, dtModifiedDate, blnIsActive)

    End Function

    ''' <summary>
    ''' Inserts a pile from the LANLADOR schedule sheet through Insert: piles keyed by zone and
    ''' number with their cap, reinforcement and level columns. The other columns are NULL.
    ''' </summary>
    Public Shared Function InsertPileScheduleForLANLADOR(ByVal strPileNumber As String, ByVal strPileDiameter As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strLength As String, ByVal dtCreatedDate As Nullable(Of DateTime), ByVal strZone As String, ByVal strPileCapRef As String, ByVal strNoOfPiles As String, ByVal strPileReInfType As String, ByVal strAssumedTopOfPileRL As String, ByVal strProposedPitchedLength As String, ByVal strPileToeRL As String, ByVal strMaxTopPileRL As String, ByVal strNewPileLength As String, ByVal strPileLoad As String, ByVal strTargetDepth As String, ByVal strPileLayoutDrawing As String, ByVal dtModifiedDate As Nullable(Of DateTime), ByVal blnIsActive As Boolean) As Guid

        ' The positions must line up with Insert's parameter list, which the compiler cannot check
        ' for same-typed strings. The zone is passed through. For example, zone "Z1" with number
        ' "A-12" is listed by GetPileAreaList under "Z1" rather than "A", and GetFullPileNumber
        ' finds it with either "Z1" or "A" as the prefix.
        Return Insert(strPileNumber, Nothing, Nothing, Nothing, Nothing, strPileDiameter, Nothing, Nothing, Nothing, strPilingPlatformLevel, strPileCutOffLevel, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strLength, Nothing, dtCreatedDate, strZone, strPileCapRef, strNoOfPiles, strPileReInfType, strAssumedTopOfPileRL, strProposedPitchedLength, strPileToeRL, strMaxTopPileRL, strNewPileLength, strPileLoad, strTargetDepth, strPileLayoutDrawing, dtModifiedDate, blnIsActive)

    End Function

    ''' <summary>
    ''' Returns the full number of the active scheduled pile whose area (the part before the first
    ''' "-", or the zone) is strPrefix and whose number (the part after the last "-") is
    ''' strPileNo, e.g. "12" and "A" give "A-B-12". Nothing when no pile matches.
    ''' </summary>
    Public Shared Function GetFullPileNumber(ByVal strPileNo As String, ByVal strPrefix As String) As String

        Dim strSQL As String
        ' This is an Object because ExecuteScalar can return Nothing for no row, or DBNull for a
        ' NULL value, as well as a string.
        Dim objPileNumber As Object

        Try
            ' The area expression reverses the number, turns "-" into "." so PARSENAME can split
            ' it, takes part 1 (the last piece, which is the original first piece) and reverses it
            ' back: "A-B-12" → "21-B-A" → "21.B.A" → "A". The number expression takes the last
            ' piece directly, "12". PARSENAME handles at most four parts, so a number with more
            ' than three separators (a "." in the number counts as one) yields NULL and never
            ' matches. A number with no "-", such as "P7", is both its own area and its own
            ' number.
            strSQL = "SELECT TOP 1 [PileNumber] FROM [PileSchedule] WHERE [IsActive] = 1 " & _
                "AND (REVERSE(PARSENAME(REPLACE(REVERSE([PileNumber]), '-', '.'), 1)) = @Prefix OR [Zone] = @Prefix) " & _
                "AND PARSENAME(REPLACE([PileNumber], '-', '.'), 1) = @PileNo ORDER BY [PileNumber]"

            Using cnDP As New SqlConnection(g_strConnectionString)
                cnDP.Open()

                Using cmdDP As New SqlCommand(strSQL, cnDP)
                    ' The prefix is compared against the area derived from the number and also
                    ' against the Zone column. A pile "A-B-12" in zone "Z1" is therefore found
                    ' with either "A" or "Z1".
                    cmdDP.Parameters.Add("@Prefix", SqlDbType.NVarChar).Value = strPrefix
                    cmdDP.Parameters.Add("@PileNo", SqlDbType.NVarChar).Value = strPileNo
                    ' ExecuteScalar returns the first column of the first row. Because of TOP 1
                    ' with ORDER BY, the lowest number in text order wins when several match:
                    ' "A-B-12" and "A-C-12" both fit prefix "A" and number "12", and "A-B-12" is
                    ' returned.
                    objPileNumber = cmdDP.ExecuteScalar()
                End Using
                cnDP.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex2 As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetFullPileNumber: Error retrieving data from table ""PileSchedule"": " & ex2.Message, ex2)
        End Try

        ' Both the no-row case and a NULL value come back as Nothing, so callers need to test for
        ' Nothing only.
        If objPileNumber Is Nothing OrElse objPileNumber Is DBNull.Value Then Return Nothing
        Return CStr(objPileNumber)

    End Function

    ''' <summary>
    ''' Returns the pile areas of the active schedule, one row each in column [PileArea], sorted:
    ''' the zone where the pile has one, otherwise the part of the pile number before the first "-".
    ''' </summary>
    Public Shared Function GetPileAreaList() As DataTable

        Dim strSQL As String
        ' The table is named "PileSchedule" in all three list methods. Its column names come from
        ' the aliases in each SELECT.
        Dim dtPileArea As New DataTable("PileSchedule")

        Try
            ' A non-empty zone wins, otherwise the text before the first "-" is used. Zone "Z1"
            ' with number "A-12" gives "Z1", while no zone with "B-3-7" gives "B". DISTINCT works
            ' on the result, so zone "A" and a zone-less "A-3" collapse into one "A" row. Rows
            ' with an empty or NULL number are left out even if they have a zone. A zone-less
            ' number with more than four parts gives a NULL area, which sorts first.
            strSQL = "SELECT DISTINCT CASE WHEN ISNULL([Zone], '') <> '' THEN [Zone] " & _
                "ELSE REVERSE(PARSENAME(REPLACE(REVERSE([PileNumber]), '-', '.'), 1)) END AS [PileArea] " & _
                "FROM [PileSchedule] WHERE [IsActive] = 1 AND ISNULL([PileNumber], '') <> '' ORDER BY [PileArea]"

            Using cnDP As New SqlConnection(g_strConnectionString)
                cnDP.Open()

                Using cmdDP As New SqlCommand(strSQL, cnDP)
                    Using daDP As New SqlDataAdapter(cmdDP)
                        ' Fill uses the connection that is already open and leaves it open. The
                        ' enclosing Using blocks close and dispose it.
                        daDP.Fill(dtPileArea)
                    End Using
                End Using
                cnDP.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex2 As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetPileAreaList: Error retrieving data from table ""PileSchedule"": " & ex2.Message, ex2)
        End Try

        Return dtPileArea

    End Function

    ''' <summary>
    ''' Returns the pile diameters of the active schedule, one row each in column [PileDiameter],
    ''' sorted.
    ''' </summary>
    Public Shared Function GetPileDiameterList() As DataTable

        Dim strSQL As String
        Dim dtPileDiameter As New DataTable("PileSchedule")

        Try
            ' Diameters are text, so the sort is by characters: "1000" comes before "900". Values
            ' such as "900" and "900.0" stay as separate rows. NULL and empty diameters are
            ' excluded.
            strSQL = "SELECT DISTINCT [PileDiameter] FROM [PileSchedule] WHERE [IsActive] = 1 AND ISNULL([PileDiameter], '') <> '' ORDER BY [PileDiameter]"

            Using cnDP As New SqlConnection(g_strConnectionString)
                cnDP.Open()

                Using cmdDP As New SqlCommand(strSQL, cnDP)
                    Using daDP As New SqlDataAdapter(cmdDP)
                        daDP.Fill(dtPileDiameter)
                    End Using
                End Using
                cnDP.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex2 As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetPileDiameterList: Error retrieving data from table ""PileSchedule"": " & ex2.Message, ex2)
        End Try

        Return dtPileDiameter

    End Function

    ''' <summary>
    ''' Returns the active scheduled piles whose number is LIKE strPileNumber (the caller puts in
    ''' the wildcards), of diameter strPileDiameter unless that is empty, as [Pile Number] and
    ''' [Pile Diameter], sorted by number.
    ''' </summary>
    Public Shared Function GetPileList(ByVal strPileNumber As String, ByVal strPileDiameter As String) As DataTable

        Dim strSQL As String
        Dim dtPileList As New DataTable("PileSchedule")

        Try
            ' The value is used as a LIKE pattern, so "A-%" returns "A-B-12" and "A-C-3", and a
            ' value with no wildcard acts as an exact match. An "_" or "[" inside the passed text
            ' is also treated as a pattern character.
            strSQL = "SELECT [PileNumber] AS [Pile Number], [PileDiameter] AS [Pile Diameter] FROM [PileSchedule] " & _
                "WHERE [IsActive] = 1 AND [PileNumber] LIKE @PileNumber"
            ' The filter is appended under the same test as its parameter below, so the statement
            ' never names @PileDiameter unless it is bound. In Visual Basic, Nothing compares
            ' equal to "", so a Nothing diameter also skips the filter. The match is exact text:
            ' "900" does not find "900.0".
            If strPileDiameter <> "" Then strSQL &= " AND [PileDiameter] = @PileDiameter"
            ' ORDER BY is appended after the optional filter because it has to end the statement.
            ' The sort is by text, so "A-10" comes before "A-9".
            strSQL &= " ORDER BY [PileNumber]"

            Using cnDP As New SqlConnection(g_strConnectionString)
                cnDP.Open()

                Using cmdDP As New SqlCommand(strSQL, cnDP)
                    cmdDP.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                    If strPileDiameter <> "" Then cmdDP.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                    Using daDP As New SqlDataAdapter(cmdDP)
                        ' The filled table has the columns [Pile Number] and [Pile Diameter] from
                        ' the SELECT aliases, not the stored column names.
                        daDP.Fill(dtPileList)
                    End Using
                End Using
                cnDP.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex2 As Exception
            Throw New ApplicationException("clsDBPileSchedule.GetPileList: Error retrieving data from table ""PileSchedule"": " & ex2.Message, ex2)
        End Try

        Return dtPileList

    End Function

End Class

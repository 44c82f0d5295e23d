' Writes and reads rows of the PileSchedule table through ADO.NET, as part of the
' clsDBPileSchedule class. The two Update overloads run on a connection and transaction the caller
' owns, so they never open, commit or roll back anything: one rewrites every column of the row
' matching a PileID, the other writes only the columns named by the caller's SqlParameter objects.
' The three select functions each open their own connection from g_strConnectionString, fill a
' clsDtPileSchedule and return its first row cast to clsDrPileSchedule, or Nothing when no row
' came back. The parameter-driven methods take column names from parameter names, so a parameter
' called @Zone targets the [Zone] column. Every method rethrows ThreadAbortException untouched and
' wraps any other failure in an ApplicationException naming the class, method and table, keeping
' the original as InnerException.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Friend NotInheritable Class clsDBPileSchedule
#Region " Public Methods Overloaded for Update Command "

    ''' <summary>
    ''' Overwrites all 37 non-key columns of the row whose PileID equals guidPileID, CreatedDate
    ''' included, so a caller changing one field must still pass the current values of all the
    ''' others or they are replaced. Values go to the server as typed parameters, never spliced into
    ''' the SQL text. The command is enlisted in stTransaction, which must belong to scConnection.
    ''' The row count from ExecuteNonQuery is ignored, so an unknown PileID updates zero rows and
    ''' raises no error.
    ''' </summary>
    Public Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileID As Guid, ByVal strPileNumber As String, ByVal strPredrillRequired As String, ByVal strPredrillDepth As String, ByVal strDrivingBands As String, ByVal strFixedFreeHead As String, ByVal strPileDiameter As String, ByVal strWallThickness As String, ByVal strEasting As String, ByVal strNorthing As String, ByVal strPilingPlatformLevel As String, ByVal strPileCutOffLevel As String, ByVal strPileEmbedment As String, ByVal strLevelAtUnderside As String, ByVal strCutOffLevelAbovePlatform As String, ByVal strVolume As String, ByVal strMinCoatingEmbedment As String, ByVal strMinBaseOfCoatingLevel As String, ByVal strTensionPlugLength As String, ByVal strRequiredTopOfSoilPlug As String, ByVal strTipElevation As String, ByVal strLength As String, ByVal strCoatingLength As String, ByVal dtCreatedDate As Date?, ByVal strZone As String, ByVal strPileCapRef As String, ByVal strNoOfPiles As String, ByVal strPileReInfType As String, ByVal strAssumedTopOfPileRL As String, ByVal strProposedPitchedLength As String, ByVal strPileToeRL As String, ByVal strMaxTopPileRL As String, ByVal strNewPileLength As String, ByVal strPileLoad As String, ByVal strTargetDepth As String, ByVal strPileLayoutDrawing As String, ByVal dtModifiedDate As Date?, ByVal blnIsActive As Boolean)
        ' Used only to build the message in the final Catch, so a failure reads as
        ' "clsDBPileSchedule.Update: Error updating record in table "PileSchedule": " followed by
        ' the original message.
        Const conMethodName As String = "Update"
        Const conTableName As String = "PileSchedule"
        ' Failures split two ways. ThreadAbortException is rethrown as is, so an aborting thread
        ' is not turned into an ApplicationException. Every other exception, including a
        ' SqlException from ExecuteNonQuery, is wrapped with the method and table name and kept as
        ' InnerException. The Finally block does nothing.
        Try

            ' Create update string.
            Dim strSQL As String = _
                "UPDATE [PileSchedule] SET " & _
                    "[PileNumber] = @PileNumber, " & _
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

            ' Create command.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
                ' Most string fields follow this pattern. Nothing is sent as DBNull.Value, so the
                ' column becomes SQL NULL, while an empty string is sent as-is and stored as an
                ' empty string rather than NULL. All of them are typed NVarChar, so
                ' numeric-looking inputs such as diameters, levels and lengths travel as text, and
                ' this code does no parsing or range checking of them.
                If strPileNumber Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileNumber", SqlDbType.NVarChar).Value = strPileNumber
                End If
                If strPredrillRequired Is Nothing Then
                    cmdToExecute.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PredrillRequired", SqlDbType.NVarChar).Value = strPredrillRequired
                End If
                If strPredrillDepth Is Nothing Then
                    cmdToExecute.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PredrillDepth", SqlDbType.NVarChar).Value = strPredrillDepth
                End If
                If strDrivingBands Is Nothing Then
                    cmdToExecute.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@DrivingBands", SqlDbType.NVarChar).Value = strDrivingBands
                End If
                If strFixedFreeHead Is Nothing Then
                    cmdToExecute.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@FixedFreeHead", SqlDbType.NVarChar).Value = strFixedFreeHead
                End If
                If strPileDiameter Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileDiameter", SqlDbType.NVarChar).Value = strPileDiameter
                End If
                If strWallThickness Is Nothing Then
                    cmdToExecute.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@WallThickness", SqlDbType.NVarChar).Value = strWallThickness
                End If
                If strEasting Is Nothing Then
                    cmdToExecute.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Easting", SqlDbType.NVarChar).Value = strEasting
                End If
                If strNorthing Is Nothing Then
                    cmdToExecute.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Northing", SqlDbType.NVarChar).Value = strNorthing
                End If
                If strPilingPlatformLevel Is Nothing Then
                    cmdToExecute.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PilingPlatformLevel", SqlDbType.NVarChar).Value = strPilingPlatformLevel
                End If
                If strPileCutOffLevel Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileCutOffLevel", SqlDbType.NVarChar).Value = strPileCutOffLevel
                End If
                If strPileEmbedment Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileEmbedment", SqlDbType.NVarChar).Value = strPileEmbedment
                End If
                If strLevelAtUnderside Is Nothing Then
                    cmdToExecute.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@LevelAtUnderside", SqlDbType.NVarChar).Value = strLevelAtUnderside
                End If
                If strCutOffLevelAbovePlatform Is Nothing Then
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CutOffLevelAbovePlatform", SqlDbType.NVarChar).Value = strCutOffLevelAbovePlatform
                End If
                If strVolume Is Nothing Then
                    cmdToExecute.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Volume", SqlDbType.NVarChar).Value = strVolume
                End If
                If strMinCoatingEmbedment Is Nothing Then
                    cmdToExecute.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MinCoatingEmbedment", SqlDbType.NVarChar).Value = strMinCoatingEmbedment
                End If
                If strMinBaseOfCoatingLevel Is Nothing Then
                    cmdToExecute.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MinBaseOfCoatingLevel", SqlDbType.NVarChar).Value = strMinBaseOfCoatingLevel
                End If
                If strTensionPlugLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@TensionPlugLength", SqlDbType.NVarChar).Value = strTensionPlugLength
                End If
                If strRequiredTopOfSoilPlug Is Nothing Then
                    cmdToExecute.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@RequiredTopOfSoilPlug", SqlDbType.NVarChar).Value = strRequiredTopOfSoilPlug
                End If
                If strTipElevation Is Nothing Then
                    cmdToExecute.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@TipElevation", SqlDbType.NVarChar).Value = strTipElevation
                End If
                If strLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@Length", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@Length", SqlDbType.NVarChar).Value = strLength
                End If
                If strCoatingLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CoatingLength", SqlDbType.NVarChar).Value = strCoatingLength
                End If
                ' Nullable dates are tested with HasValue rather than Is Nothing. An empty Date?
                ' becomes SQL NULL; otherwise the value is bound as DateTime. Because CreatedDate
                ' is in the SET list, passing an empty value here clears the stored creation date.
                If Not dtCreatedDate.HasValue Then
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@CreatedDate", SqlDbType.DateTime).Value = dtCreatedDate
                End If
                ' Zone is the one string bound without the Nothing-to-DBNull.Value branch, so
                ' whatever strZone holds is assigned to the parameter directly.
                cmdToExecute.Parameters.Add("@Zone", SqlDbType.NVarChar).Value = strZone
                If strPileCapRef Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileCapRef", SqlDbType.NVarChar).Value = strPileCapRef
                End If
                If strNoOfPiles Is Nothing Then
                    cmdToExecute.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@NoOfPiles", SqlDbType.NVarChar).Value = strNoOfPiles
                End If
                If strPileReInfType Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileReInfType", SqlDbType.NVarChar).Value = strPileReInfType
                End If
                If strAssumedTopOfPileRL Is Nothing Then
                    cmdToExecute.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AssumedTopOfPileRL", SqlDbType.NVarChar).Value = strAssumedTopOfPileRL
                End If
                If strProposedPitchedLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ProposedPitchedLength", SqlDbType.NVarChar).Value = strProposedPitchedLength
                End If
                If strPileToeRL Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileToeRL", SqlDbType.NVarChar).Value = strPileToeRL
                End If
                If strMaxTopPileRL Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaxTopPileRL", SqlDbType.NVarChar).Value = strMaxTopPileRL
                End If
                If strNewPileLength Is Nothing Then
                    cmdToExecute.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@NewPileLength", SqlDbType.NVarChar).Value = strNewPileLength
                End If
                If strPileLoad Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileLoad", SqlDbType.NVarChar).Value = strPileLoad
                End If
                If strTargetDepth Is Nothing Then
                    cmdToExecute.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@TargetDepth", SqlDbType.NVarChar).Value = strTargetDepth
                End If
                If strPileLayoutDrawing Is Nothing Then
                    cmdToExecute.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@PileLayoutDrawing", SqlDbType.NVarChar).Value = strPileLayoutDrawing
                End If
                ' ModifiedDate is not stamped by this method. The caller supplies its value, and
                ' an empty Date? writes NULL.
                If Not dtModifiedDate.HasValue Then
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@ModifiedDate", SqlDbType.DateTime).Value = dtModifiedDate
                End If
                ' The Boolean maps to SQL bit, with True stored as 1 and False as 0. Apart from
                ' the key, it is the only value here with no null case.
                cmdToExecute.Parameters.Add("@IsActive", SqlDbType.Bit).Value = blnIsActive

                ' Execute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' Do not log this exception.
            Throw
        Catch ex2 As Exception
            ' Log error.
            Throw New ApplicationException("clsDBPileSchedule." & conMethodName & ": Error updating record in table """ & conTableName & """: " & ex2.Message, ex2)
        Finally

        End Try

    End Sub

    ' Overload.
    Public Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidPileID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Partial update. Only the columns named by aspParams are written, each as [Name] = @Name,
        ' using the same PileID filter as the full overload and the caller's connection and
        ' transaction.
        Const conMethodName As String = "Update"
        Const conTableName As String = "PileSchedule"
        Try

            ' Add parameters to list.
            Dim lstUpdateCriteria As New List(Of String)
            ' Parameters @PileNumber and @Zone yield "UPDATE [PileSchedule] SET [PileNumber] =
            ' @PileNumber, [Zone] = @Zone WHERE [PileID] = @PileID". With no parameters the SET
            ' list is empty, the server rejects the statement, and the error comes back wrapped
            ' like any other failure.
            For Each pMatch As SqlParameter In aspParams
                ' This check runs inside the Try, so its ApplicationException is caught by the
                ' general Catch below and rethrown wrapped, with the Update prefix added to the
                ' message. It fires before any SQL is sent.
                If Not pMatch.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pMatch.ParameterName)
                End If
                ' TrimStart strips every leading '@', so the column name is the parameter name
                ' without its prefix. The name is placed in square brackets but is not checked
                ' against the table's columns, so a wrong name fails only when the server runs the
                ' statement.
                lstUpdateCriteria.Add("[" & pMatch.ParameterName.TrimStart("@"c) & "] = " & pMatch.ParameterName)
            Next

            ' Create SQL update string.
            Dim strSQL As String = "UPDATE [PileSchedule] SET " & String.Join(", ", lstUpdateCriteria.ToArray) & " WHERE [PileID] = @PileID"

            ' Create command.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.Add("@PileID", SqlDbType.UniqueIdentifier).Value = guidPileID
                ' The caller's own SqlParameter objects are added here, with their own types,
                ' sizes and values. ADO.NET lets a parameter belong to only one collection at a
                ' time, so callers should build fresh parameters for each call rather than reuse
                ' ones already attached to another command.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Execute query.
                cmdToExecute.ExecuteNonQuery()

            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' Do not log this exception.
            Throw
        Catch ex2 As Exception
            ' Log error.
            Throw New ApplicationException("clsDBPileSchedule." & conMethodName & ": Error updating record in table """ & conTableName & """: " & ex2.Message, ex2)
        Finally

        End Try

    End Sub

#End Region

#Region " Select Methods "

    ''' <summary>
    ''' Reads the whole table with no WHERE clause and returns only the first row filled, or Nothing
    ''' for an empty table. There is no ORDER BY, so the server decides which row comes first.
    ''' </summary>
    Public Shared Function GetDataRow() As clsDrPileSchedule
        Const conMethodName As String = "GetDataRow"
        Const conTableName As String = "PileSchedule"

        ' Stays Nothing unless a row is found. It is declared outside the Try so the Return after
        ' End Try can see it.
        Dim _drToReturn As clsDrPileSchedule = Nothing
        Try

            ' Create SQL string.
            Dim strSQLstring As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Create objects.
            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                ' Opens a fresh connection from the shared connection string. Unlike Update, these
                ' reads take part in no transaction the caller holds.
                scConnection.Open()

                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLstring, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                        ' Fill the schedule table.
                        Using dt As New clsDtPileSchedule
                            ' Fill loads every row the query returns into the typed table, even
                            ' though only the first is used. The cast below succeeds only because
                            ' clsDtPileSchedule creates its rows as clsDrPileSchedule.
                            sdaAdapter.Fill(dt)

                            ' Check record returned.
                            If dt.Rows.Count > 0 Then _drToReturn = CType(dt.Rows(0), clsDrPileSchedule)

                        End Using

                    End Using
                End Using

                ' Close runs only on the success path. If anything above throws, disposal at the
                ' end of the Using block still closes the connection.
                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' Do not log this exception.
            Throw
        Catch ex2 As Exception
            ' Log error.
            Throw New ApplicationException("clsDBPileSchedule." & conMethodName & ": Error retrieving data from table """ & conTableName & """: " & ex2.Message, ex2)
        Finally

        End Try

        ' Reached only when no exception escaped, so Nothing here means the query ran and returned
        ' no rows.
        Return _drToReturn
    End Function

    Public Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrPileSchedule
        Const conMethodName As String = "GetDataRow"
        Const conTableName As String = "PileSchedule"

        Dim _drToReturn As clsDrPileSchedule = Nothing
        Try

            ' Add parameters to list.
            Dim lstUpdateCriteria As New List(Of String)

            ' Create SQL string.
            Dim strSQLstring As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Add parameters to string.
            For Each param As SqlParameter In aspParams
                ' As in the Update overload, a bad name raises an ApplicationException that the
                ' general Catch wraps again, here with the GetDataRow prefix.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, unlike the TrimStart used by
                ' Update. A parameter whose value is DBNull.Value produces "= NULL", which matches
                ' no row under SQL Server's default ANSI_NULLS setting, so a search for a NULL
                ' column this way returns Nothing.
                lstUpdateCriteria.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
            Next
            ' Join here is the Visual Basic Strings.Join, which takes the array first and the
            ' separator second.
            If lstUpdateCriteria.Count > 0 Then _
                strSQLstring &= " WHERE " & Join(lstUpdateCriteria.ToArray, " AND ")

            ' Create objects.
            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLstring, scConnection)
                    ' The parameters are attached after the WHERE text is built, so their names
                    ' must match the placeholders exactly. The same one-collection rule for
                    ' SqlParameter objects applies as in Update.
                    cmdToExecute.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                        ' Fill the schedule table.
                        Using dt As New clsDtPileSchedule
                            ' Only rows matching every condition are loaded. If several match, the
                            ' first one returned is kept and the rest are discarded.
                            sdaAdapter.Fill(dt)

                            ' Check record returned.
                            If dt.Rows.Count > 0 Then _drToReturn = CType(dt.Rows(0), clsDrPileSchedule)

                        End Using
                    End Using
                End Using

                ' When an exception skips this line, disposal at the end of the Using block closes
                ' the connection instead.
                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' Do not log this exception.
            Throw
        Catch ex2 As Exception
            ' Log error.
            Throw New ApplicationException("clsDBPileSchedule." & conMethodName & ": Error retrieving data from table """ & conTableName & """: " & ex2.Message, ex2)
        Finally

        End Try

        Return _drToReturn
    End Function

    Public Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrPileSchedule
        ' The constant reads GetDataRow, so failures from this function carry the GetDataRow
        ' prefix in their message.
        Const conMethodName As String = "GetDataRow"
        Const conTableName As String = "PileSchedule"

        Dim _drToReturn As clsDrPileSchedule = Nothing
        Try

            ' Add parameters to list.
            Dim lstUpdateCriteria As New List(Of String)

            ' Create SQL string.
            Dim strSQLstring As String = "SELECT [PileID], [PileNumber], [PredrillRequired], [PredrillDepth], [DrivingBands], [FixedFreeHead], [PileDiameter], [WallThickness], [Easting], [Northing], [PilingPlatformLevel], [PileCutOffLevel], [PileEmbedment], [LevelAtUnderside], [CutOffLevelAbovePlatform], [Volume], [MinCoatingEmbedment], [MinBaseOfCoatingLevel], [TensionPlugLength], [RequiredTopOfSoilPlug], [TipElevation], [Length], [CoatingLength], [CreatedDate], [Zone], [PileCapRef], [NoOfPiles], [PileReInfType], [AssumedTopOfPileRL], [ProposedPitchedLength], [PileToeRL], [MaxTopPileRL], [NewPileLength], [PileLoad], [TargetDepth], [PileLayoutDrawing], [ModifiedDate], [IsActive] FROM [PileSchedule]"

            ' Add parameters to string.
            For Each param As SqlParameter In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. A String selects LIKE; Nothing,
                ' DBNull.Value, numbers, dates, Guids and Booleans fall through to =. A parameter
                ' declared NVarChar but given a non-string value still uses =.
                If TypeOf (param.Value) Is String Then
                    lstUpdateCriteria.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                Else
                    lstUpdateCriteria.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next
            ' Conditions are combined with AND, so @Zone = "A%" with @IsActive = True yields
            ' "WHERE [Zone] LIKE @Zone AND [IsActive] = @IsActive".
            If lstUpdateCriteria.Count > 0 Then _
                strSQLstring &= " WHERE " & Join(lstUpdateCriteria.ToArray, " AND ")

            ' Create objects.
            Using scConnection As SqlConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLstring, scConnection)
                    ' The caller's parameters supply the pattern values and their types. Because
                    ' the pattern travels as a parameter, '%' and '_' in the value act as
                    ' wildcards but cannot change the SQL statement itself.
                    cmdToExecute.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                        ' Fill the schedule table.
                        Using dt As New clsDtPileSchedule
                            ' Every match is loaded, but only the first is kept, so a broad
                            ' pattern still returns a single row.
                            sdaAdapter.Fill(dt)

                            ' Check record returned.
                            If dt.Rows.Count > 0 Then _drToReturn = CType(dt.Rows(0), clsDrPileSchedule)

                        End Using
                    End Using
                End Using

                ' When an exception skips this line, disposal at the end of the Using block closes
                ' the connection instead.
                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' Do not log this exception.
            Throw
        Catch ex2 As Exception
            ' Log error.
            Throw New ApplicationException("clsDBPileSchedule." & conMethodName & ": Error retrieving data from table """ & conTableName & """: " & ex2.Message, ex2)
        Finally

        End Try

        ' Nothing means no row matched. Failures never reach this line because they leave through
        ' the throw in the Catch.
        Return _drToReturn
    End Function

#End Region

End Class

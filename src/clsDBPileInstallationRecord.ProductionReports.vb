' Builds SQL Server queries that put the pile schedule, installation records, re-drives,
' pre-drilling, cut-offs, pipe extensions with welds and clean-out data into report rows, one or
' more per scheduled pile. Each function concatenates a SELECT string, appends optional diameter
' and date filters, then binds parameters under the same tests, fills a DataTable named
' "PileSchedule" and returns it. GetProductionReport chooses between two query shapes based on
' g_DPSConfiguration.DPSVersionID. GetClientProductionReport has a single pile-schedule-shaped
' query with fewer columns and joins. The filter clauses and the parameter bindings must keep
' testing identical conditions, or the SQL will name a parameter that was never added.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileInstallationRecord

    ''' <summary>
    ''' Returns the production report for piles whose number matches strPileNumber as a SQL LIKE
    ''' pattern, so the caller supplies any '%' or '_' wildcards. An empty or Nothing diameter skips
    ''' the diameter filter, because in VB Nothing &lt;&gt; "" is False. A startDate equal to the
    ''' Date default (#12:00:00 AM#) skips the date filter, and endDate is then ignored.
    ''' </summary>
    Public Shared Function GetProductionReport(ByVal strPileNumber As String, _
                                               ByVal strPileDiameter As String, _
                                               ByVal startDate As Date, _
                                               ByVal endDate As Date) As DataTable
        Dim strSelectCommand As String
        Dim table As DataTable
        Dim sqlConn As SqlConnection
        Dim sqlCmd As SqlCommand
        Dim sdaAdapter As SqlDataAdapter

        Try
            ' The configured version picks the column list and joins. Both branches finish with
            ' the same ORDER BY on the [Area] and [No] aliases, so the shared execution code below
            ' works for either.
            Select Case g_DPSConfiguration.DPSVersionID
                Case enumDPSVersion.PileSchedule
                    ' [Area], [Type] and [No] come from splitting PileNumber on hyphens: REPLACE
                    ' turns '-' into '.' so PARSENAME can index the parts from the right. Area
                    ' reverses the string, takes the last part and reverses it back, which yields
                    ' the first segment. For "A1-P-12": Area "A1", Type "P" (a third part exists),
                    ' No "12". For "A1-12": part 3 is NULL, so Type is '' and No is "12".
                    ' PARSENAME returns NULL for more than four parts.
                    strSelectCommand = "SELECT REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) as [Area] " & _
                                             ", CASE WHEN ISNULL(PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 3),'') = '' THEN '' ELSE PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) END  as [Type]" & _
                                             ", PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 1) as [No] " & _
                                             ", ps.[PileNumber] as [Number]" & _
                                             ", ps.[PileDiameter] as [Dia]" & _
                                             ", CAST(pir.[CreatedDate] AS DATE) as [Date Installed]" & _
                                             ", pir.[DrivenLength] as [Driven Length]" & _
                                             ", pir.[PipeLength] as [Pitch L]" & _
                                             ", pir.[FinalSetPer10Blows] as [Final Set]" & _
                                             ", pir.[HammerDrop] as [Hammer Drop Height]" & _
                                             ", null as [HammerDrop-iPilerHammerDrop]" & _
                                             ", null as [iPilerHammerDrop]" & _
                                             ", null as [AverageLast20HammerDrop]" & _
                                             ", pir.[RigPlantNumber] as [Rig]" & _
                                             ", pir.[PipeNumber] as [Pipe Number]" & _
                                             ", pir.[PlatformRL] as [Platform RL]" & _
                                             ", '' as [Tip Elevation]" & _
                                             ", '' as [Coating Elevation -  Bottom]" & _
                                             ", '' as [Coating issue Bottom]" & _
                                             ", '' as [Coating Elevation - Top]" & _
                                             ", '' as [Coating Issue Top]" & _
                                             ", pir.[DepthToTopOfSoil] as [Depth of Plug]" & _
                                             ", '' as [Plug RL]" & _
                                             ", '' as [Required Drill  Out (m)]" & _
                                             ", pir.[TerminationComment] as [Termination Comments]" & _
                                             ", pir.[Comment] as [Other Comments]" & _
                                             ", pir1.*" & _
                                             ", pir2.*" & _
                                             ", ps.[PredrillRequired] as [Pre-drill Required]" & _
                                             ", CAST(predr.[CreatedDate] AS DATE) as [Date Pre-drilled]" & _
                                             ", predr.[ActualDepth] as [Actual Pre-Drill Depth]" & _
                                             ", ps.[PredrillDepth] as [Design Pre-Drill Depth]"

                    ' Up to four cut-offs per pile appear side by side, ranked by date in the pco1
                    ' to pco4 joins. A fifth or later cut-off does not appear in the report.
                    strSelectCommand += " , pco1.[CutOffDate] as [1st Date Trimmed]" & _
                                       ", pco1.[ActualOffCutLength] as [1st Lin m Trimmed]" & _
                                       ", pco1.[PlugDepthFromTOL] as [1st PlugDepthFromTOL]" & _
                                       ", pco2.[CutOffDate] as [2nd Date Trimmed]" & _
                                       ", pco2.[ActualOffCutLength] as [2nd Lin m Trimmed]" & _
                                       ", pco2.[PlugDepthFromTOL] as [2nd PlugDepthFromTOL]" & _
                                       ", pco3.[CutOffDate] as [3rd Date Trimmed]" & _
                                       ", pco3.[ActualOffCutLength] as [3rd Lin m Trimmed]" & _
                                       ", pco3.[PlugDepthFromTOL] as [3rd PlugDepthFromTOL]" & _
                                       ", pco4.[CutOffDate] as [4th Date Trimmed]" & _
                                       ", pco4.[ActualOffCutLength] as [4th Lin m Trimmed]" & _
                                       ", pco4.[PlugDepthFromTOL] as [4th PlugDepthFromTOL]" & _
                                       ", pco5.[Final Cut]"

                    ' pext1.* and pext2.* bring the first two extension/weld rows per pile,
                    ' including their [1st Pile Number] and [2nd Pile Number] join columns.
                    strSelectCommand += ", pext1.*" & _
                                       ", pext2.*, " & _
                                       " CAST(clo.[ProcessDate] AS DATE) as [Drilled out Date]" & _
                                       ", clo.[PlugDepthBefore] as [Plug Depth Before]" & _
                                       ", clo.[PlugDepthAfter] as [Plug Depth After]" & _
                                       ", '' as [Drilled out lin m]" & _
                                       ", ps.[DrivingBands] as [Driving Band]" & _
                                       ", ps.[FixedFreeHead] as [Fixed/Free Head]" & _
                                       ", ps.[WallThickness] as [Wall Thickness]" & _
                                       ", ps.[Easting]" & _
                                       ", ps.[Northing]" & _
                                       ", ps.[PileCutOffLevel] as [Pile cut off level (m above Site Datum)]" & _
                                       ", ps.[PileEmbedment] as [Pile Embedment into Pile Cap (m)]" & _
                                       ", ps.[LevelAtUnderside] as [Level at Underside of Pile Cap (m above Site Datum)]" & _
                                       ", ps.[MinCoatingEmbedment] as [Minimum Coating Embedment Below Piling platform]" & _
                                       ", ps.[MinBaseOfCoatingLevel] as [Minimum Base of Coating Level (m above Site Datum)]" & _
                                       ", ps.[TensionPlugLength] as [Tension Plug Length]" & _
                                       ", ps.[RequiredTopOfSoilPlug] as [Required Top of Soil Plug]" & _
                                       ", ps.[TipElevation] as [Designed Tip Elevation]" & _
                                       ", ps.[Length]" & _
                                       ", ps.[CutOffLevelAbovePlatform] as [Cut-off Level Above Piling Platform Level]" & _
                                       ", '' as [Volume]"
                    ' PileSchedule is the driving table, and every other source is LEFT JOINed. A
                    ' scheduled pile with no activity still produces a row, with NULL activity
                    ' columns, unless the date filter below removes it.
                    strSelectCommand += " FROM [PileSchedule] as ps"

                    ' This is an exact match on PileNumber, so records stored under the "-RD"
                    ' re-drive number do not join here. A pile with several matching installation
                    ' records is repeated once per record.
                    strSelectCommand += " LEFT JOIN [PileInstallationRecord] as pir ON ps.[PileNumber] = pir.[PileNumber]"

                    ' ROW_NUMBER numbers each pile number's installation records from earliest
                    ' CreatedDate, across the whole table and before any report filter. RowIndex 1
                    ' is joined to the schedule number plus "-RD", so for pile "A1-P-12" this
                    ' picks the earliest record stored as "A1-P-12-RD".
                    strSelectCommand += " LEFT JOIN (SELECT PileNumber as [1st Re-Drive Pile Number]" & _
                                                            ", CAST([CreatedDate] AS DATE) as [1st Re-Drive Date]" & _
                                                            ", DrivenLength as [1st Re-Drive Driven Length]" & _
                                                            ", [PipeLength] as [1st Re-Drive Pitch L]" & _
                                                            ", [FinalSetPer10Blows] as [1st Re-Drive Final Set]" & _
                                                            ", [HammerDrop] as [ 1st Re-Drive Hammer Drop Height]" & _
                                                            ", [RigPlantNumber] as [1st Re-Drive Rig]" & _
                                                            ", [DepthToTopOfSoil] as [1st Re-Drive Depth of Plug]" & _
                                                            ", '' as [1st Re-Drive Tip Elevation]" & _
                                                            ", '' as [1st Re-Drive Coating Elevation - Top]" & _
                                                            ", '' as [1st Re-Drive Coating Issue Top]" & _
                                                            ", [TerminationComment] as [1st Re-Drive Termination Comments]" & _
                                                            ", [Comment] as [1st Re-Drive Other Comments]" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord" & _
                                                     " Where RowIndex =1) as pir1 ON (ps.[PileNumber] + '-RD') = pir1.[1st Re-Drive Pile Number]"

                    ' This takes RowIndex 2 of the same ranking, the second record under the "-RD"
                    ' number. If a pile has only one re-drive, all "2nd Re-Drive" columns are
                    ' NULL.
                    strSelectCommand += " LEFT JOIN (SELECT PileNumber as [2nd Re-Drive Pile Number]" & _
                                                            ", CAST([CreatedDate] AS DATE) as [2nd Re-Drive Date]" & _
                                                            ", DrivenLength as [2nd Re-Drive Driven Length]" & _
                                                            ", [PipeLength] as [2nd Re-Drive Pitch L]" & _
                                                            ", [FinalSetPer10Blows] as [2nd Re-Drive Final Set]" & _
                                                            ", [HammerDrop] as [ 2nd Re-Drive Hammer Drop Height]" & _
                                                            ", [RigPlantNumber] as [2nd Re-Drive Rig]" & _
                                                            ", [DepthToTopOfSoil] as [2nd Re-Drive Depth of Plug]" & _
                                                            ", '' as [2nd Re-Drive Tip Elevation]" & _
                                                            ", '' as [2nd Re-Drive Coating Elevation - Top]" & _
                                                            ", '' as [2nd Re-Drive Coating Issue Top]" & _
                                                            ", [TerminationComment] as [2nd Re-Drive Termination Comments]" & _
                                                            ", [Comment] as [2nd Re-Drive Other Comments]" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord" & _
                                                     " Where RowIndex =2) as pir2 ON (ps.[PileNumber] + '-RD') = pir2.[2nd Re-Drive Pile Number]"

                    ' A pile with several PreDrilling rows is repeated once per row, which
                    ' multiplies every other joined value for that pile.
                    strSelectCommand += " LEFT JOIN [PreDrilling] as predr ON ps.[PileNumber] = predr.[PileNumber]"

                    ' Cut-offs are ranked per pile by CutOffDate, and each of pco1 to pco4 keeps
                    ' one rank. The window ORDER BY uses the stored column rather than the
                    ' date-only alias, because aliases are not visible within the same SELECT.
                    ' Rows with equal CutOffDate get an arbitrary relative order. The outer select
                    ' reads only named pco columns, so RowIndex and PileCutOffID do not reach the
                    ' report.
                    strSelectCommand += " LEFT JOIN (SELECT *" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff" & _
                                                     " Where RowIndex =1) as pco1 ON ps.[PileNumber] = pco1.[PileNumber]"
                    ' This is the second cut-off by date, feeding the "2nd" trimmed columns, and
                    ' is NULL when a pile has fewer than two.
                    strSelectCommand += " LEFT JOIN (SELECT *" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff" & _
                                                     " Where RowIndex =2) as pco2 ON ps.[PileNumber] = pco2.[PileNumber]"
                    ' This is the third cut-off by date, feeding the "3rd" trimmed columns.
                    strSelectCommand += " LEFT JOIN (SELECT *" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff" & _
                                                     " Where RowIndex =3) as pco3 ON ps.[PileNumber] = pco3.[PileNumber]"
                    ' This is the fourth and last ranked cut-off read into the report.
                    strSelectCommand += " LEFT JOIN (SELECT *" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff" & _
                                                     " Where RowIndex =4) as pco4 ON ps.[PileNumber] = pco4.[PileNumber]"
                    ' Only FinalCut=1 rows are grouped, so every group has COUNT >= 1 and yields
                    ' 'Yes'. A pile with no final cut gets no pco5 row, and [Final Cut] comes out
                    ' NULL rather than 'No'.
                    strSelectCommand += " LEFT JOIN (Select CASE WHEN COUNT(1)>0  THEN 'Yes' ELSE 'No' END as [Final Cut]" & _
                                                            ", [PileNumber] " & _
                                                     " from PileCutOff" & _
                                                     " Where FinalCut=1" & _
                                                     " GROUP BY PileNumber) as pco5 ON ps.[PileNumber] = pco5.[PileNumber]"

                    ' Extensions are LEFT JOINed to Welding before ranking, so the ranking counts
                    ' extension/weld pairs. An extension with two welding rows takes both RowIndex
                    ' 1 and 2, and an extension with no weld still ranks, with NULL weld columns.
                    ' Ordering is by the extension's CreatedDate.
                    strSelectCommand += " LEFT JOIN (SELECT PileNumber as [1st Pile Number]" & _
                                                            ", CAST([CreatedDate] AS DATE) as [1st Ext Date]" & _
                                                            ", [Length] as [1st Splice Length]" & _
                                                            ", LengthTrimmedForWeldPrep as [1st Length Trimmed For Weld Prep]" & _
                                                            ", StartDate as [1st Welded Date]" & _
                                                            ", [WelderName] as [1st Welder Name]" & _
                                                            ", [WeldBatchNo] as [1st Weld Batch No]" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo]" & _
                                                     " FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt" & _
                                                     " Where RowIndex =1) as pext1 ON ps.[PileNumber] = pext1.[1st Pile Number]"
                    ' RowIndex 2 of the same extension/weld ranking fills the "2nd" extension
                    ' columns, and these are NULL when fewer than two pairs exist.
                    strSelectCommand += " LEFT JOIN (SELECT PileNumber as [2nd Pile Number]" & _
                                                            ", CAST([CreatedDate] AS DATE) as [2nd Ext Date]" & _
                                                            ", [Length] as [2nd Splice Length]" & _
                                                            ", LengthTrimmedForWeldPrep as [2nd Length Trimmed For Weld Prep]" & _
                                                            ", StartDate as [2nd Welded Date]" & _
                                                            ", [WelderName] as [2nd Welder Name]" & _
                                                            ", [WeldBatchNo] as [2nd Weld Batch No]" & _
                                                     " FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo]" & _
                                                     " FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt" & _
                                                     " Where RowIndex =2) as pext2 ON ps.[PileNumber] = pext2.[2nd Pile Number]"

                    ' A pile with several CleanOutBackfill rows is repeated once per row.
                    strSelectCommand += " LEFT JOIN [CleanOutBackfill] as clo ON ps.[PileNumber] = clo.[PileNumber]"

                    ' The PARSENAME part 2 test keeps only numbers with two to four
                    ' hyphen-separated segments. "A1-12" passes, while "A112" or a five-segment
                    ' number gives NULL and is excluded.
                    strSelectCommand += " WHERE ps.[PileNumber] LIKE @PileNumber AND PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) is not null"

                    ' This must match the @PileDiameter binding further down, which tests the same
                    ' condition.
                    If strPileDiameter <> "" Then
                        strSelectCommand += " AND ps.PileDiameter = @PileDiameter"
                    End If

                    ' BETWEEN is inclusive at both ends and compares against the full CreatedDate.
                    ' An endDate at midnight therefore excludes records created later that day.
                    ' This test in WHERE also drops scheduled piles with no installation record,
                    ' because NULL BETWEEN is never true.
                    If startDate <> #12:00:00 AM# Then
                        strSelectCommand += " AND (pir.[CreatedDate] BETWEEN @StartDate AND @EndDate)"
                    End If

                    ' [No] is a string from PARSENAME, so it sorts as text: "10" comes before "9"
                    ' within an area.
                    strSelectCommand += " ORDER BY [Area] ASC, [No] ASC"

                ' In this shape the area comes from the Zone column, and [No] is the whole
                ' PileNumber without hyphen parsing.
                Case enumDPSVersion.RMSAP
                    strSelectCommand = "SELECT ps.[Zone] as [Area] " & _
                                               ", ps.[PileNumber] as [No]" & _
                                               ", ps.[PileDiameter] as [Pile Size]" & _
                                               ", CAST(pir.[CreatedDate] AS DATE) as [Date Installed]" & _
                                               ", pir.[DrivenLength] as [Driven Length]" & _
                                               ", pir.[PipeLength] as [Total Pitched Length]" & _
                                               ", pir.[PitchedLength] as [Section 1 Pitch Length]" & _
                                               ", CAST(pir.[SectionCastDate] AS DATE) as [Section 1 Cast Date]" & _
                                               ", pir.[SectionNo] as [Section 1 No]" & _
                                               ", pir.[PitchedLength2] as [Section 2 Pitch Length]" & _
                                               ", CAST(pir.[SectionCastDate2] AS DATE) as [Section 2 Cast Date]" & _
                                               ", pir.[SectionNo2] as [Section 2 No]" & _
                                               ", pir.[PitchedLength3] as [Section 3 Pitch Length]" & _
                                               ", CAST(pir.[SectionCastDate3] AS DATE) as [Section 3 Cast Date]" & _
                                               ", pir.[SectionNo3] as [Section 3 No]" & _
                                               ", pir.[FinalSetPer10Blows] as [Final Set]" & _
                                               ", pir.[TempCompression] as [Temporary Compression]" & _
                                               ", pir.[HammerDrop] as [Hammer Drop Height]" & _
                                               ", pir.[RigPlantNumber] as [Rig]" & _
                                               ", pir.[PlatformRL] as [Platform RL]"

                    ' The tip elevation here is read from PileToeRL, unlike the TipElevation
                    ' column used by the pile-schedule shape.
                    strSelectCommand += ", ps.[PileCutOffLevel] as [Pile cut off level (m above Site Datum)]" & _
                                               ", ps.[PileToeRL] as [Designed Tip Elevation]" & _
                                               ", ps.[Length]"

                    strSelectCommand += " FROM [PileSchedule] as ps"
                    ' The IsActive tests sit in the ON clause, not in WHERE. An inactive schedule
                    ' row is therefore still listed, just with NULL installation columns, and an
                    ' inactive installation record is never joined. Zone must also match, so the
                    ' same pile number can exist in different zones.
                    strSelectCommand += " LEFT JOIN [PileInstallationRecord] as pir ON ps.[PileNumber] = pir.[PileNumber] AND ps.[Zone] = pir.[Zone] AND ps.[IsActive] = 1 AND pir.[IsActive]=1"

                    ' NULL or empty Zone rows are excluded, since NULL <> '' is not true. Pile
                    ' numbers are not required to contain hyphens in this shape.
                    strSelectCommand += " WHERE ps.[Zone] <> '' AND ps.[PileNumber] LIKE @PileNumber"

                    ' This is the same diameter filter as the other branch, paired with the same
                    ' binding condition.
                    If strPileDiameter <> "" Then
                        strSelectCommand += " AND ps.PileDiameter = @PileDiameter"
                    End If

                    ' This is the same inclusive date range as the other branch. It also removes
                    ' piles without an installation record.
                    If startDate <> #12:00:00 AM# Then
                        strSelectCommand += " AND (pir.[CreatedDate] BETWEEN @StartDate AND @EndDate)"
                    End If

                    ' Here [No] is the full pile number compared as text within each zone.
                    strSelectCommand += " ORDER BY [Area] ASC, [No] ASC"
            End Select

            ' The connection comes from the global connection string. Each Using block disposes
            ' its object even when an exception escapes.
            sqlConn = New SqlConnection(g_strConnectionString)
            Using (sqlConn)
                sqlConn.Open()

                sqlCmd = New SqlCommand(strSelectCommand, sqlConn)
                Using (sqlCmd)
                    ' @PileNumber is always bound, because both query shapes reference it
                    ' unconditionally.
                    sqlCmd.Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))

                    ' Both date parameters are bound only under the test that added the BETWEEN
                    ' clause. Binding them without the clause is harmless, but the clause without
                    ' them fails.
                    If startDate <> #12:00:00 AM# Then
                        sqlCmd.Parameters.Add(New SqlParameter("@StartDate", startDate))
                        sqlCmd.Parameters.Add(New SqlParameter("@EndDate", endDate))
                    End If

                    ' This binds the diameter as a string, under the same non-empty test as the
                    ' clause.
                    If strPileDiameter <> "" Then
                        sqlCmd.Parameters.Add(New SqlParameter("@PileDiameter", strPileDiameter))
                    End If
                    ' A CommandTimeout of 0 lets the command run without a time limit, since these
                    ' multi-join queries rank whole tables.
                    sqlCmd.CommandTimeout = 0

                    ' The connection is already open, so Fill uses it as it is. Column names in
                    ' the table are the SQL aliases, including names with leading spaces such as "
                    ' 1st Re-Drive Hammer Drop Height".
                    sdaAdapter = New SqlDataAdapter(sqlCmd)
                    Using (sdaAdapter)
                        table = New DataTable("PileSchedule")
                        sdaAdapter.Fill(table)
                    End Using
                End Using

                ' Closes explicitly. End Using then disposes the already closed connection.
                sqlConn.Close()
            End Using

        Catch ex As Exception
            ' Any failure is rethrown as an ApplicationException with the inner message appended,
            ' and the original exception is kept as InnerException.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        ' The table is assigned only inside the Try, so reaching this line means Fill completed.
        Return table
    End Function

    'Method in getting datatable of entire record for the client.
    Public Shared Function GetClientProductionReport(ByVal strPileNumber As String, _
                                               ByVal strPileDiameter As String, _
                                               ByVal startDate As Date, _
                                               ByVal endDate As Date) As DataTable
        ' Always builds the pile-schedule shape, whatever the configured version. It drops the
        ' placeholder, cut-off, clean-out and design columns and the coating and plug columns in
        ' the re-drive subqueries. Parameters and the empty-string and #12:00:00 AM# skip rules
        ' behave as in GetProductionReport.
        Dim strSelectCommand As String
        Dim table As DataTable
        Dim sqlConn As SqlConnection
        Dim sqlCmd As SqlCommand
        Dim sdaAdapter As SqlDataAdapter

        Try


            ' The [Area], [Type] and [No] split repeats the PileNumber parsing of
            ' GetProductionReport. Both must change together to keep the two reports' keys and
            ' ordering consistent.
            strSelectCommand = "SELECT REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) as [Area] " & _
                                               ", CASE WHEN ISNULL(PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 3),'') = '' THEN '' ELSE PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) END  as [Type]" & _
                                               ", PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 1) as [No] " & _
                                               ", ps.[PileNumber] as [Number]" & _
                                               ", ps.[PileDiameter] as [Dia]" & _
                                               ", CAST(pir.[CreatedDate] AS DATE) as [Date Installed]" & _
                                               ", pir.[DrivenLength] as [Driven Length]" & _
                                               ", pir.[PipeLength] as [Pitch L]" & _
                                               ", pir.[FinalSetPer10Blows] as [Final Set]" & _
                                               ", pir.[HammerDrop] as [Hammer Drop Height]" & _
                                               ", pir.[RigPlantNumber] as [Rig]" & _
                                               ", pir.[PipeNumber] as [Pipe Number]" & _
                                               ", pir.[PlatformRL] as [Platform RL]" & _
                                               ", '' as [Tip Elevation]" & _
                                               ", pir.[TerminationComment] as [Termination Comments]" & _
                                               ", pir.[Comment] as [Other Comments]" & _
                                               ", pir1.*" & _
                                               ", pir2.*" & _
                                               ", CAST(predr.[CreatedDate] AS DATE) as [Date Pre-drilled]" & _
                                               ", predr.[ActualDepth] as [Actual Pre-Drill Depth]"

            ' Pipe extensions and schedule geometry follow the re-drive and pre-drill columns.
            ' pext1.* and pext2.* again include their pile number join columns.
            strSelectCommand += ", pext1.*" & _
                               ", pext2.*" & _
                               ", ps.[WallThickness] as [Wall Thickness]" & _
                               ", ps.[Easting]" & _
                               ", ps.[Northing]" & _
                               ", ps.[PileCutOffLevel] as [Pile cut off level (m above Site Datum)]" & _
                               ", ps.[TipElevation] as [Designed Tip Elevation]" & _
                               ", ps.[Length]" & _
                               ", ps.[CutOffLevelAbovePlatform] as [Cut-off Level Above Piling Platform Level]"

            ' PileSchedule drives the query, so scheduled piles without activity still appear
            ' unless the date filter removes them.
            strSelectCommand += " FROM [PileSchedule] as ps"

            ' This is an exact pile number match with no IsActive or zone condition, and it
            ' repeats a pile once per matching record.
            strSelectCommand += " LEFT JOIN [PileInstallationRecord] as pir ON ps.[PileNumber] = pir.[PileNumber]"

            ' This takes the earliest record under "<PileNumber>-RD", as in the other report,
            ' without the plug depth and coating columns.
            strSelectCommand += " LEFT JOIN (SELECT PileNumber as [1st Re-Drive Pile Number]" & _
                                                    ", CAST([CreatedDate] AS DATE) as [1st Re-Drive Date]" & _
                                                    ", DrivenLength as [1st Re-Drive Driven Length]" & _
                                                    ", [PipeLength] as [1st Re-Drive Pitch L]" & _
                                                    ", [FinalSetPer10Blows] as [1st Re-Drive Final Set]" & _
                                                    ", [HammerDrop] as [ 1st Re-Drive Hammer Drop Height]" & _
                                                    ", [RigPlantNumber] as [1st Re-Drive Rig]" & _
                                                    ", '' as [1st Re-Drive Tip Elevation]" & _
                                                    ", [TerminationComment] as [1st Re-Drive Termination Comments]" & _
                                                    ", [Comment] as [1st Re-Drive Other Comments]" & _
                                             " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord" & _
                                             " Where RowIndex =1) as pir1 ON (ps.[PileNumber] + '-RD') = pir1.[1st Re-Drive Pile Number]"

            ' This takes the second record under the "-RD" number, and its columns are NULL when
            ' only one re-drive exists.
            strSelectCommand += " LEFT JOIN (SELECT PileNumber as [2nd Re-Drive Pile Number]" & _
                                                    ", CAST([CreatedDate] AS DATE) as [2nd Re-Drive Date]" & _
                                                    ", DrivenLength as [2nd Re-Drive Driven Length]" & _
                                                    ", [PipeLength] as [2nd Re-Drive Pitch L]" & _
                                                    ", [FinalSetPer10Blows] as [2nd Re-Drive Final Set]" & _
                                                    ", [HammerDrop] as [ 2nd Re-Drive Hammer Drop Height]" & _
                                                    ", [RigPlantNumber] as [2nd Re-Drive Rig]" & _
                                                    ", '' as [2nd Re-Drive Tip Elevation]" & _
                                                    ", [TerminationComment] as [2nd Re-Drive Termination Comments]" & _
                                                    ", [Comment] as [2nd Re-Drive Other Comments]" & _
                                             " FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord" & _
                                             " Where RowIndex =2) as pir2 ON (ps.[PileNumber] + '-RD') = pir2.[2nd Re-Drive Pile Number]"

            ' A pile with several PreDrilling rows is repeated once per row.
            strSelectCommand += " LEFT JOIN [PreDrilling] as predr ON ps.[PileNumber] = predr.[PileNumber]"

            ' This ranks extension/weld pairs by the extension's CreatedDate and keeps the first
            ' pair.
            strSelectCommand += " LEFT JOIN (SELECT PileNumber as [1st Pile Number]" & _
                                                    ", CAST([CreatedDate] AS DATE) as [1st Ext Date]" & _
                                                    ", [Length] as [1st Splice Length]" & _
                                                    ", LengthTrimmedForWeldPrep as [1st Length Trimmed For Weld Prep]" & _
                                                    ", StartDate as [1st Welded Date]" & _
                                                    ", [WelderName] as [1st Welder Name]" & _
                                                    ", [WeldBatchNo] as [1st Weld Batch No]" & _
                                             " FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo]" & _
                                             " FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt" & _
                                             " Where RowIndex =1) as pext1 ON ps.[PileNumber] = pext1.[1st Pile Number]"
            ' This keeps the second extension/weld pair, which can be a second weld of the first
            ' extension.
            strSelectCommand += " LEFT JOIN (SELECT PileNumber as [2nd Pile Number]" & _
                                                    ", CAST([CreatedDate] AS DATE) as [2nd Ext Date]" & _
                                                    ", [Length] as [2nd Splice Length]" & _
                                                    ", LengthTrimmedForWeldPrep as [2nd Length Trimmed For Weld Prep]" & _
                                                    ", StartDate as [2nd Welded Date]" & _
                                                    ", [WelderName] as [2nd Welder Name]" & _
                                                    ", [WeldBatchNo] as [2nd Weld Batch No]" & _
                                             " FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo]" & _
                                             " FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt" & _
                                             " Where RowIndex =2) as pext2 ON ps.[PileNumber] = pext2.[2nd Pile Number]"

            ' This keeps only pile numbers with two to four hyphen segments, as in the
            ' pile-schedule shape of GetProductionReport.
            strSelectCommand += " WHERE ps.[PileNumber] LIKE @PileNumber AND PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) is not null"

            ' This must match the @PileDiameter binding below.
            If strPileDiameter <> "" Then
                strSelectCommand += " AND ps.PileDiameter = @PileDiameter"
            End If

            ' This is an inclusive range on the full CreatedDate. It also excludes piles without
            ' an installation record when active.
            If startDate <> #12:00:00 AM# Then
                strSelectCommand += " AND (pir.[CreatedDate] BETWEEN @StartDate AND @EndDate)"
            End If

            ' [No] sorts as text within each area.
            strSelectCommand += " ORDER BY [Area] ASC, [No] ASC"

            ' The connection comes from the global connection string, and the Using blocks dispose
            ' everything even on failure.
            sqlConn = New SqlConnection(g_strConnectionString)
            Using (sqlConn)
                sqlConn.Open()

                sqlCmd = New SqlCommand(strSelectCommand, sqlConn)
                Using (sqlCmd)
                    ' @PileNumber is a LIKE pattern and is always required by the WHERE clause.
                    sqlCmd.Parameters.Add(New SqlParameter("@PileNumber", strPileNumber))

                    ' This binding mirrors the date clause condition above and must stay in step
                    ' with it.
                    If startDate <> #12:00:00 AM# Then
                        sqlCmd.Parameters.Add(New SqlParameter("@StartDate", startDate))
                        sqlCmd.Parameters.Add(New SqlParameter("@EndDate", endDate))
                    End If

                    If strPileDiameter <> "" Then
                        sqlCmd.Parameters.Add(New SqlParameter("@PileDiameter", strPileDiameter))
                    End If
                    ' A CommandTimeout of 0 removes the time limit for this query.
                    sqlCmd.CommandTimeout = 0

                    sdaAdapter = New SqlDataAdapter(sqlCmd)
                    Using (sdaAdapter)
                        table = New DataTable("PileSchedule")
                        sdaAdapter.Fill(table)
                    End Using
                End Using

                sqlConn.Close()
            End Using

        Catch ex As Exception
            ' Failures are rethrown with the same message text as GetProductionReport, with the
            ' cause kept as InnerException.
            Throw New ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        ' The table is returned only after a successful Fill, since every failure path throws.
        Return table
    End Function

End Class

' Builds SQL Server queries for pile production, invoice, daily and pipe-traceability reports, and
' returns each result as a DataTable. Every function follows the same path: it assembles the SQL
' text, opens a connection from g_strConnectionString, adds the parameters that text references,
' fills a new DataTable through a SqlDataAdapter, and rethrows any failure as an
' ApplicationException that keeps the original as its inner exception. The functions share no
' state beyond the connection string, and none depends on another being called first. In the two
' filterable reports, an empty diameter string or a startDate of Date.MinValue removes that filter
' from the SQL.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDBPileInstallationRecord


#Region "Production Report"

    ''' <summary>
    ''' Returns one row per PileSchedule entry, widened with that pile's installation, re-drive,
    ''' pre-drill, cut-off, extension and weld, and clean-out details. strPileNumber is matched with
    ''' LIKE, so the caller may pass a pattern. An empty strPileDiameter drops the diameter
    ''' condition. When startDate is Date.MinValue the date range is dropped and endDate is ignored.
    ''' </summary>
    Public Shared Function GetProductionReportForInvoiceReport(ByVal strPileNumber As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim dtblData As DataTable
        Dim strSQL As String

        Try
            ' PARSENAME splits on dots and counts parts from the right, so hyphens are first
            ' replaced with dots. Reversing the string before and after takes the leftmost segment
            ' as Area. For "A1-P-12" this gives Area "A1", No "12", and Type "P"; for "A1-12",
            ' part 3 is null, so Type is '' and No is "12".
            strSQL = "SELECT REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) as [Area] " & _
                      ", CASE WHEN ISNULL(PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 3),'') = '' THEN '' ELSE PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) END as [Type]" & _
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

            ' The cut-off columns come from pco1 to pco4, which are the first four cut-offs in
            ' date order. A pile with fewer cut-offs leaves the later columns null.
            strSQL = strSQL & _
                             " , pco1.[CutOffDate] as [1st Date Trimmed]" & _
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

            ' The trailing ID columns carry row keys for the installation, pre-drill and cut-off
            ' records alongside the display columns.
            strSQL = strSQL & _
                              ", pext1.*" & _
                              ", pext2.*" & _
                              ",  CAST(clo.[ProcessDate] AS DATE) as [Drilled out Date]" & _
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
                              ", '' as [Volume]" & _
                              ", pir.[PipeRecordID]" & _
                              ", predr.[PreDrillingID]" & _
                              ", pco1.[PileCutOffID] as [PileCutOffID1]" & _
                              ", pco2.[PileCutOffID] as [PileCutOffID2]" & _
                              ", pco3.[PileCutOffID] as [PileCutOffID3]" & _
                              ", pco4.[PileCutOffID] as [PileCutOffID4]"
            strSQL = strSQL & " FROM [PileSchedule] as ps"
            ' The pile number, diameter and date conditions sit in this ON clause, so they only
            ' decide which installation rows attach. Schedule rows that fail them are still
            ' returned with null installation columns, because only the WHERE clause removes rows.
            strSQL = strSQL & " LEFT JOIN [PileInstallationRecord] as pir ON ps.[PileNumber] = pir.[PileNumber] AND ps.[PileNumber] LIKE @PileNumber "
            If strPileDiameter <> "" Then
                strSQL = strSQL & " AND ps.PileDiameter = @PileDiameter"
            End If

            ' BETWEEN includes both @StartDate and @EndDate.
            If startDate <> Date.MinValue Then
                strSQL = strSQL & " AND (pir.[CreatedDate] BETWEEN @StartDate AND @EndDate)"
            End If

            ' ROW_NUMBER numbers each pile number's installation records by CreatedDate. pir1
            ' keeps the first record, and pir2 on the next line keeps the second, of the number
            ' formed by appending '-RD' to the scheduled number. For example, schedule pile
            ' "A1-12" picks up records stored as "A1-12-RD".
            strSQL = strSQL & " LEFT JOIN (SELECT PileNumber as [1st Re-Drive Pile Number], CAST([CreatedDate] AS DATE) as [1st Re-Drive Date], DrivenLength as [1st Re-Drive Driven Length], [PipeLength] as [1st Re-Drive Pitch L], [FinalSetPer10Blows] as [1st Re-Drive Final Set], [HammerDrop] as [ 1st Re-Drive Hammer Drop Height], [RigPlantNumber] as [1st Re-Drive Rig], [DepthToTopOfSoil] as [1st Re-Drive Depth of Plug], '' as [1st Re-Drive Tip Elevation], '' as [1st Re-Drive Coating Elevation - Top], '' as [1st Re-Drive Coating Issue Top], [TerminationComment] as [1st Re-Drive Termination Comments], [Comment] as [1st Re-Drive Other Comments] FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord Where RowIndex =1) as pir1 ON (ps.[PileNumber] + '-RD') = pir1.[1st Re-Drive Pile Number]"
            strSQL = strSQL & " LEFT JOIN (SELECT PileNumber as [2nd Re-Drive Pile Number], CAST([CreatedDate] AS DATE) as [2nd Re-Drive Date], DrivenLength as [2nd Re-Drive Driven Length], [PipeLength] as [2nd Re-Drive Pitch L], [FinalSetPer10Blows] as [2nd Re-Drive Final Set], [HammerDrop] as [ 2nd Re-Drive Hammer Drop Height], [RigPlantNumber] as [2nd Re-Drive Rig], [DepthToTopOfSoil] as [2nd Re-Drive Depth of Plug], '' as [2nd Re-Drive Tip Elevation], '' as [2nd Re-Drive Coating Elevation - Top], '' as [2nd Re-Drive Coating Issue Top], [TerminationComment] as [2nd Re-Drive Termination Comments], [Comment] as [2nd Re-Drive Other Comments] FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CreatedDate ASC) AS [RowIndex], *  from PileInstallationRecord) as installRecord Where RowIndex =2) as pir2 ON (ps.[PileNumber] + '-RD') = pir2.[2nd Re-Drive Pile Number]"

            ' This is a plain join, so more than one PreDrilling row for a pile produces one
            ' output row per match, repeating the pile's other columns.
            strSQL = strSQL & " LEFT JOIN [PreDrilling] as predr ON ps.[PileNumber] = predr.[PileNumber]"

            ' The same numbering is applied to PileCutOff ordered by CutOffDate. Each of the four
            ' joins keeps one position, 1 to 4.
            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff Where RowIndex =1) as pco1 ON ps.[PileNumber] = pco1.[PileNumber]"
            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff Where RowIndex =2) as pco2 ON ps.[PileNumber] = pco2.[PileNumber]"
            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff Where RowIndex =3) as pco3 ON ps.[PileNumber] = pco3.[PileNumber]"
            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY CutOffDate ASC) AS [RowIndex], PileCutOffID, PileNumber, TypeOfCut, CAST([CutOffDate] AS DATE) as [CutOffDate], ActualOffCutLength, PlugDepthFromTOL from PileCutOff) as cutoff Where RowIndex =4) as pco4 ON ps.[PileNumber] = pco4.[PileNumber]"
            ' Only rows with FinalCut = 1 are grouped, so every grouped pile yields 'Yes'. A pile
            ' with no such row gets null from the left join.
            strSQL = strSQL & " LEFT JOIN (Select CASE WHEN COUNT(1)>0  THEN 'Yes' ELSE 'No' END as [Final Cut], [PileNumber]  from PileCutOff Where FinalCut=1 GROUP BY PileNumber) as pco5 ON ps.[PileNumber] = pco5.[PileNumber]"

            ' Each extension is left-joined to its Welding rows before numbering. An extension
            ' with two welding rows therefore takes two row positions, which shifts what pext2
            ' shows.
            strSQL = strSQL & " LEFT JOIN (SELECT PileNumber as [1st Pile Number], CAST([CreatedDate] AS DATE) as [1st Ext Date], [Length] as [1st Splice Length], LengthTrimmedForWeldPrep as [1st Length Trimmed For Weld Prep], StartDate as [1st Welded Date], [WelderName] as [1st Welder Name], [WeldBatchNo] as [1st Weld Batch No] FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo] FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt Where RowIndex =1) as pext1 ON ps.[PileNumber] = pext1.[1st Pile Number]"
            strSQL = strSQL & " LEFT JOIN (SELECT PileNumber as [2nd Pile Number], CAST([CreatedDate] AS DATE) as [2nd Ext Date], [Length] as [2nd Splice Length], LengthTrimmedForWeldPrep as [2nd Length Trimmed For Weld Prep], StartDate as [2nd Welded Date], [WelderName] as [2nd Welder Name], [WeldBatchNo] as [2nd Weld Batch No] FROM(Select ROW_NUMBER() OVER (Partition by px.PileNumber ORDER BY px.CreatedDate ASC) AS [RowIndex], px.PileNumber, px.CreatedDate, px.[Length], px.LengthTrimmedForWeldPrep, weld.StartDate, weld.[WelderName], weld.[WeldBatchNo] FROM PipeExtension as px LEFT JOIN Welding as weld ON px.PipeExtensionID = weld.[PipeExtensionID]) as pipeExt Where RowIndex =2) as pext2 ON ps.[PileNumber] = pext2.[2nd Pile Number]"

            ' As with pre-drilling, several CleanOutBackfill rows for one pile repeat that pile in
            ' the output.
            strSQL = strSQL & " LEFT JOIN [CleanOutBackfill] as clo ON ps.[PileNumber] = clo.[PileNumber]"

            ' PARSENAME part 2 is null when the number has no hyphen, so "A112" is dropped while
            ' "A1-12" is kept. It is also null when the number splits into more than four parts,
            ' and any dots already in the number count as separators too.
            strSQL = strSQL & " WHERE PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) is not null"

            ' Both sort keys are strings, so No "10" sorts before "2".
            strSQL = strSQL & "  ORDER BY [Area] ASC, [No] ASC"

            Using con As New SqlConnection(g_strConnectionString)
                con.Open()

                Using cmd As New SqlCommand(strSQL, con)
                    ' @PileNumber is always added because the LIKE condition is always in the SQL.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@PileNumber", strPileNumber))

                    ' Parameters are added under exactly the same conditions that put their
                    ' placeholders into the SQL text, so the two checks must stay paired.
                    If startDate <> Date.MinValue Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@EndDate", endDate))
                    End If

                    If strPileDiameter <> "" Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@PileDiameter", strPileDiameter))
                    End If

                    Using da As New SqlDataAdapter(cmd)
                        dtblData = New DataTable("PileSchedule")
                        da.Fill(dtblData)
                    End Using
                End Using

                con.Close()
            End Using

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is appended
            ' to the new one.
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        Return dtblData
    End Function

#End Region

#Region "Invoice Report"

    ''' <summary>
    ''' Returns each installation record created within the inclusive date range whose pile number
    ''' exactly matches a schedule entry, together with that entry's diameter. Both dates are always
    ''' applied, with no Date.MinValue check.
    ''' </summary>
    Friend Shared Function GetPileInsalledInvoiceReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim strSQL As String
        Dim dtblData As DataTable

        Try

            ' With the inner join and exact match, a record whose pile number is not in
            ' PileSchedule is left out. The daily reports below strip '-RD' before matching
            ' instead.
            strSQL = "SELECT pir.PileNumber, pir.CreatedDate, ps.[PileDiameter] FROM PileInstallationRecord as pir " & " INNER JOIN PileSchedule as ps ON pir.[PileNumber] = ps.[PileNumber] WHERE pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"

            Using con As New SqlConnection(g_strConnectionString)
                con.Open()

                Using cmd As New SqlCommand(strSQL, con)
                    With cmd
                        .Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlClient.SqlParameter("@EndDate", endDate))
                    End With

                    Using da As New SqlDataAdapter(cmd)
                        dtblData = New DataTable("PileInstallationRecord")
                        da.Fill(dtblData)
                    End Using
                End Using

                con.Close()
            End Using

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetPileInsalledSummaryReport: Error retrieving " & _
                                                  "data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        Return dtblData
    End Function

    ''' <summary>
    ''' Returns the installation records in the inclusive date range with Area, driven length, rig
    ''' and scheduled diameter, for the daily report.
    ''' </summary>
    Friend Shared Function GetPileInsalledDailyReport(ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim strSQL As String
        Dim dtblData As DataTable

        Try

            ' Replace removes every '-RD' from the record's pile number before joining, so
            ' "A1-12-RD" matches schedule pile "A1-12" and takes its diameter. PileArea uses the
            ' same leftmost-segment reversal as the production report.
            strSQL = "SELECT pir.PileNumber, REVERSE(PARSENAME(REPLACE(REVERSE(pir.[PileNumber]), '-', '.'), 1))  as [PileArea], pir.DrivenLength, pir.CreatedDate, pir.RigPlantNumber as [RigNo], ps.[PileDiameter] FROM PileInstallationRecord as pir " & " INNER JOIN PileSchedule as ps ON Replace(pir.[PileNumber], '-RD', '') = ps.[PileNumber] WHERE pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"

            Using con As New SqlConnection(g_strConnectionString)
                con.Open()

                Using cmd As New SqlCommand(strSQL, con)
                    With cmd
                        .Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
                        .Parameters.Add(New SqlClient.SqlParameter("@EndDate", endDate))
                    End With

                    Using da As New SqlDataAdapter(cmd)
                        dtblData = New DataTable("PileInstallationRecord")
                        da.Fill(dtblData)
                    End Using
                End Using

                con.Close()
            End Using

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetPileInsalledSummaryReport: Error retrieving " & _
                                                  "data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        Return dtblData
    End Function

    ''' <summary>
    ''' Returns every installation record created at or before startDate, with no lower bound, using
    ''' the same columns and '-RD' mapping as the daily report.
    ''' </summary>
    Friend Shared Function GetPreviousPileInsalledDailyReport(ByVal startDate As Date) As DataTable
        Dim strSQL As String
        Dim dtblData As DataTable

        Try

            ' The <= comparison includes a record whose CreatedDate equals startDate exactly.
            strSQL = "SELECT pir.PileNumber, REVERSE(PARSENAME(REPLACE(REVERSE(pir.[PileNumber]), '-', '.'), 1)) as [PileArea], pir.DrivenLength, pir.CreatedDate, pir.RigPlantNumber as [RigNo], ps.[PileDiameter] FROM PileInstallationRecord as pir " & " INNER JOIN PileSchedule as ps ON Replace(pir.[PileNumber], '-RD', '') = ps.[PileNumber] WHERE pir.[CreatedDate] <= @StartDate"

            Using con As New SqlConnection(g_strConnectionString)
                con.Open()

                Using cmd As New SqlCommand(strSQL, con)
                    With cmd
                        .Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
                    End With

                    Using da As New SqlDataAdapter(cmd)
                        dtblData = New DataTable("PileInstallationRecord")
                        da.Fill(dtblData)
                    End Using
                End Using

                con.Close()
            End Using

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileInstallationRecord.GetPileInsalledSummaryReport: Error retrieving " & _
                                                  "data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try

        Return dtblData
    End Function

    ''' <summary>
    ''' Returns one traceability row per installed pile, covering the main pipe's manufacture data
    ''' and up to two spliced pipes. The inner joins drop any schedule pile that has no installation
    ''' record, or whose installed pipe number has no Pipe row. Unlike the production report, the
    ''' filters here sit in WHERE, so they remove rows.
    ''' </summary>
    Public Shared Function GetPileAreaSummaryReport(ByVal strPileNumber As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim dtblData As DataTable
        Dim strSQL As String

        Try

            ' Each SPLICE column joins the first and second welded pipe's values with CR LF. When
            ' wd2 is missing, CHAR(13)+CHAR(10)+NULL is null, so ISNULL yields '' and only wd1's
            ' value remains. For example, "P100" and "P200" give "P100", a line break, then
            ' "P200". The second part is converted to varchar(50), so it is cut to 50 characters.
            ' If wd1's value is null, the whole column is null.
            strSQL = "SELECT  REVERSE(PARSENAME(REPLACE(REVERSE(ps.[PileNumber]), '-', '.'), 1)) as [Area] " & _
                              ", ps.[PileNumber] as [Pile Number]" & _
                              ", CAST(pir.[CreatedDate] AS DATE) as [Installation Date]" & _
                              ", UPPER(pir.[PipeNumber]) as [Pipe Number]" & _
                              ", p.[ManufacturedBy] as [Pipe Manufacturer]" & _
                              ", p.[HeatNo] as [Heat Number]" & _
                              ", p.[CoilNo] as [Coil Number]" & _
                              ", p.[ConnoteNo] as [Consignment Order]" & _
                              ", mr.[MDRReference] as [MDR Reference] " & _
                              ", (wd1.[PipeNumber] +  ISNULL(CONVERT(varchar(50),CHAR(13) + CHAR(10) + wd2.[PipeNumber]),'')) as [SPLICE PIPE NUMBER]" & _
                              ", (wd1.[ManufacturedBy] +  ISNULL(CONVERT(varchar(50), CHAR(13) + CHAR(10) + wd2.[ManufacturedBy]),'')) as [SPLICE PIPE MANUFACTURER]" & _
                              ", (wd1.[HeatNo] +  ISNULL(CONVERT(varchar(50), CHAR(13) + CHAR(10) + wd2.[HeatNo]),'')) as [SPLICE HEAT NUMBER]" & _
                              ", (wd1.[CoilNo] + ISNULL(CONVERT(varchar(50),CHAR(13) + CHAR(10) + wd2.[CoilNo]),'')) as [SPLICE COIL NUMBER]" & _
                              ", (wd1.[ConnoteNo] +  ISNULL(CONVERT(varchar(50),CHAR(13) + CHAR(10) + wd2.[ConnoteNo]),'')) as [SPLICE CONSIGNMENT ORDER(s)]" & _
                              ", (wd1.[MDRReference] + ISNULL(CONVERT(varchar(50),CHAR(13) + CHAR(10) + wd2.[MDRReference]),'')) as [SPLICE MDR REFERENCE(s)] " & _
                            " FROM [PileSchedule] as ps" & _
                            " INNER JOIN [PileInstallationRecord] as pir ON ps.[PileNumber] = pir.[PileNumber]" & _
                            " INNER JOIN [Pipe] as p ON pir.[PipeNumber] = p.[PipeNumber]"

            ' Welding rows are numbered per pile by StartDate, then PipeExtensionID, then
            ' PipeNumber, which gives ties a fixed order. Each row carries its pipe's manufacture
            ' data and the matching MDR reference. The mr alias inside this subquery is separate
            ' from the outer mr joined below.
            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY w.StartDate ASC, w.PipeExtensionID ASC, w.PipeNumber ASC) AS [RowIndex], w.PileNumber, w.PipeNumber, p.ManufacturedBy, p.HeatNo, p.[CoilNo], p.[ConnoteNo], mr.[MDRReference] " & _
                                         " from Welding as w INNER JOIN [Pipe] as p ON w.[PipeNumber] = p.[PipeNumber] LEFT JOIN [mManufactoryRecord] as mr ON p.[ConnoteNo] = mr.[ConnoteNo]) as weld " & _
                                         " Where RowIndex =1) as wd1 ON ps.[PileNumber] = wd1.[PileNumber]"

            strSQL = strSQL & " LEFT JOIN (SELECT * FROM(Select ROW_NUMBER() OVER (Partition by PileNumber ORDER BY w.StartDate ASC, w.PipeExtensionID ASC, w.PipeNumber ASC) AS [RowIndex], w.PileNumber, w.PipeNumber, p.ManufacturedBy, p.HeatNo, p.[CoilNo], p.[ConnoteNo], mr.[MDRReference] " & _
                                         " from Welding as w INNER JOIN [Pipe] as p ON w.[PipeNumber] = p.[PipeNumber] LEFT JOIN [mManufactoryRecord] as mr ON p.[ConnoteNo] = mr.[ConnoteNo]) as weld " & _
                                         " Where RowIndex =2) as wd2 ON ps.[PileNumber] = wd2.[PileNumber]"

            ' This mr supplies the MDR reference for the main installed pipe through its
            ' consignment number. A consignment with several manufactory records repeats the pile
            ' row.
            strSQL = strSQL & " LEFT JOIN [mManufactoryRecord] as mr ON p.[ConnoteNo] = mr.[ConnoteNo]"

            ' The second-part check keeps only numbers with at least two hyphen-separated
            ' segments, as in the production report.
            strSQL = strSQL & " WHERE ps.[PileNumber] LIKE @PileNumber AND PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 2) is not null"
            If strPileDiameter <> "" Then
                strSQL = strSQL & " AND ps.PileDiameter = @PileDiameter"
            End If

            If startDate <> Date.MinValue Then
                strSQL = strSQL & " AND pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            End If
            ' Sorts by Area and then by the last segment, both as strings.
            strSQL = strSQL & "  ORDER BY [Area] ASC, PARSENAME(REPLACE(ps.[PileNumber], '-', '.'), 1) ASC"

            Using con As New SqlConnection(g_strConnectionString)
                con.Open()

                Using cmd As New SqlCommand(strSQL, con)
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@PileNumber", strPileNumber))

                    ' These parameters are added under the same conditions as the SQL fragments
                    ' above, and must stay in step with them.
                    If startDate <> Date.MinValue Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@StartDate", startDate))
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@EndDate", endDate))
                    End If

                    If strPileDiameter <> "" Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@PileDiameter", strPileDiameter))
                    End If

                    Using da As New SqlDataAdapter(cmd)
                        dtblData = New DataTable("PileSchedule")
                        da.Fill(dtblData)
                    End Using
                End Using

                con.Close()
            End Using

        Catch ex As Exception
            Throw New System.ApplicationException("clsDBPileSchedule.GetDataTable: Error retrieving data from table ""PileSchedule"": " & ex.Message, ex)
        End Try

        Return dtblData
    End Function
#End Region

End Class

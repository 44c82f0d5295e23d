Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

#Region "Pile Installed List"
    ''' <summary>
    ''' One row per drive record. [Area] is the zone, or where it is empty (version 1) the pile
    ''' number's area, its text before the first "-". [Pile ID] is the zone (if any) and the pile
    ''' number without its "-RD" re-drive mark, so a pile's first drive and its re-drive share it.
    ''' The computed columns are filled by the grid or by the search; only the record's own columns
    ''' are written back through m_daAdapter.
    ''' </summary>
    Private Const c_strPileInstalledSelect As String = _
        "SELECT pir.[PipeRecordID], pir.[LocationID], CASE WHEN ISNULL(pir.[Zone], '') <> '' THEN pir.[Zone] " & _
        "ELSE REVERSE(PARSENAME(REPLACE(REVERSE(pir.[PileNumber]), '-', '.'), 1)) END AS [Area], " & _
        "CASE WHEN ISNULL(pir.[Zone], '') = '' THEN '' ELSE pir.[Zone] + '-' END + REPLACE(pir.[PileNumber], '-RD', '') AS [Pile ID], " & _
        "pir.[PileNumber], pir.[PipeNumber], pir.[CreatedDate], pir.[PipeLength], pir.[DrivenLength], pir.[PlatformRL], " & _
        "(SELECT TOP 1 rc.[RakeCorrection] FROM [RakeCorrection] AS rc WHERE rc.[PileNumber] = pir.[PileNumber]) AS [RakeCorrection], " & _
        "'' AS [DrivenDepth], " & _
        "(SELECT TOP 1 ps.[TipElevation] FROM [PileSchedule] AS ps WHERE ps.[IsActive] = 1 AND ps.[PileNumber] = REPLACE(pir.[PileNumber], '-RD', '')) AS [DesignDepth], " & _
        "'' AS [DrivenDepth-DesignDepth], pir.[DepthToTopOfSoil], pir.[FinalSetPer10Blows], pir.[HammerDrop], " & _
        "NULL AS [iPilerHammerDrop], NULL AS [HammerDrop-iPilerHammerDrop], NULL AS [AverageLast20HammerDrop], " & _
        "(SELECT TOP 1 prs.[ReStrikeMovement] FROM [PileReStrike] AS prs WHERE prs.[IsActive] = 1 AND prs.[PileNumber] = pir.[PileNumber] ORDER BY prs.[OperationDate] DESC) AS [Re-Strike Set], " & _
        "(SELECT TOP 1 prs.[OperationDate] FROM [PileReStrike] AS prs WHERE prs.[IsActive] = 1 AND prs.[PileNumber] = pir.[PileNumber] ORDER BY prs.[OperationDate] DESC) AS [Re-Striked Date], " & _
        "pir.[RigPlantNumber], pir.[TerminationComment], pir.[Comment], pir.[OperatorName], pir.[IsOriginalPipe], pir.[ModifiedDate], pir.[IsActive] " & _
        "FROM [PileInstallationRecord] AS pir WHERE pir.[IsActive] = 1"

    ''' <summary>
    ''' Areas are LIKE patterns matched against the pile number or the zone. A Date of Nothing
    ''' means no date range.
    ''' </summary>
    Private Function GetPileInstalledList(ByVal astrPileAreas() As String, ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date, ByVal drivenType As PileDrivenType) As DataTable
        Dim strSQL As String = c_strPileInstalledSelect
        Dim lstParams As New List(Of SqlParameter)

        If astrPileAreas.Length > 0 Then
            Dim lstAreas As New List(Of String)
            For i As Integer = 0 To astrPileAreas.Length - 1
                lstAreas.Add("pir.[PileNumber] LIKE @Area" & i & " OR pir.[Zone] LIKE @Area" & i)
                lstParams.Add(New SqlParameter("@Area" & i, astrPileAreas(i)))
            Next
            strSQL &= " AND (" & String.Join(" OR ", lstAreas.ToArray) & ")"
        End If

        Select Case drivenType
            Case PileDrivenType.InitialDrive
                strSQL &= " AND pir.[PileNumber] NOT LIKE '%-RD'"
            Case PileDrivenType.ReDrive
                strSQL &= " AND pir.[PileNumber] LIKE '%-RD'"
        End Select

        Return FillPileInstalledList(strSQL, lstParams, strPileDiameter, startDate, endDate)
    End Function

    ''' <summary>The drives of piles that have an active indicator pile test.</summary>
    Private Function GetIndicatorPileInstalledList(ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim strSQL As String = c_strPileInstalledSelect & _
            " AND REPLACE(pir.[PileNumber], '-RD', '') IN (SELECT [PileNumber] FROM [PileTesting] WHERE [IsActive] = 1 AND [PileTestingType] = @PileTestingType)"
        Dim lstParams As New List(Of SqlParameter)
        lstParams.Add(New SqlParameter("@PileTestingType", CInt(frmTabletPileTesting.PileTestingType.IndicatorPiles)))

        Return FillPileInstalledList(strSQL, lstParams, strPileDiameter, startDate, endDate)
    End Function

    Private Function FillPileInstalledList(ByVal strSQL As String, ByVal lstParams As List(Of SqlParameter), ByVal strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Try
            If strPileDiameter <> "" Then
                strSQL &= " AND REPLACE(pir.[PileNumber], '-RD', '') IN (SELECT [PileNumber] FROM [PileSchedule] WHERE [IsActive] = 1 AND [PileDiameter] = @PileDiameter)"
                lstParams.Add(New SqlParameter("@PileDiameter", strPileDiameter))
            End If
            If startDate <> Nothing Then
                strSQL &= " AND pir.[CreatedDate] BETWEEN @StartDate AND @EndDate"
                lstParams.Add(New SqlParameter("@StartDate", startDate))
                lstParams.Add(New SqlParameter("@EndDate", endDate))
            End If
            ' Drives of one pile follow each other, first drive first.
            strSQL &= " ORDER BY [Pile ID], pir.[CreatedDate]"

            ' The adapter is kept so that Remove Pile can write the grid's changes back.
            m_daAdapter = New SqlDataAdapter(strSQL, g_strConnectionString)
            m_daAdapter.SelectCommand.Parameters.AddRange(lstParams.ToArray)

            Dim dtData As New DataTable("PileInstallationRecord")
            m_daAdapter.Fill(dtData)
            Return dtData
        Catch ex As Exception
            Throw New ApplicationException("frmPileInsRecordSearch.GetPileInstalledList: Error retrieving data from table ""PileInstallationRecord"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Lists "Area=number of piles installed" for each area searched, in the order searched.
    ''' </summary>
    Private Sub LoadAreaSummary(ByVal listPileAreas As List(Of String))
        m_listAreaSummary.Clear()
        lvAreaSummary.Items.Clear()
        For Each strPileArea As String In listPileAreas
            Dim strArea As String = strPileArea.TrimEnd("%"c)
            Dim intPiles As Integer = m_dtSource.Select("[Pile ID] LIKE '" & strArea.Replace("'", "''") & "%'") _
                                                .Select(Function(r) r("Pile ID")).Distinct().Count()
            m_listAreaSummary.Add(strArea & "=" & intPiles)
            lvAreaSummary.Items.Add(strArea & "=" & intPiles)
        Next
    End Sub
#End Region

#Region "Pile Installation Record Report"
    ''' <summary>
    ''' The report of the active row's pile: its first drive alone, or with its re-drive when the
    ''' pile has one.
    ''' </summary>
    Private Sub GeneratePileInstallationRecord(ByVal isBatchExport As Boolean)
        Dim activeRow As UltraGridRow = gridView.ActiveRow
        If activeRow.IsGroupByRow Then
            activeRow = CType(activeRow, UltraGridGroupByRow).ChildBands(0).Rows(0)
        End If

        Dim strPileID As String = CStr(activeRow.Cells("Pile ID").Value)
        Dim drDrives() As DataRow = m_dtSource.Select("[Pile ID] = '" & strPileID.Replace("'", "''") & "' AND [IsActive] = True", "CreatedDate")
        Dim pileArea As String = drDrives(0)("Area") & ""
        Dim pileNumber As String = drDrives(0)("PileNumber") & ""

        Dim pileRecordDataTable As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(CType(drDrives(0)("PipeRecordID"), Guid))
        If drDrives.Length > 1 Then
            Dim pileReDriveRecordDataTable As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(CType(drDrives(1)("PipeRecordID"), Guid))
            ProcessPileReDrivingRecord(pileRecordDataTable, pileReDriveRecordDataTable, pileArea, pileNumber, isBatchExport)
        Else
            ProcessPileDrivingRecord(pileRecordDataTable, pileArea, pileNumber, isBatchExport)
        End If
    End Sub

    ''' <summary>Shows the report, or in a batch writes it to the export folder as [pile].pdf.</summary>
    Private Sub ProcessPileDrivingRecord(ByVal pileRecordDataTable As DataTable, ByVal pileArea As String, ByVal pileNumber As String, ByVal isBatchExport As Boolean)
        Dim frmInsLlRecordViewer As New frmPileInsllRecordViewer("PileInstallationRecord.rpt", "PileInstallationRecordIPiler.rpt", GetMainReport(pileRecordDataTable), GetIPilerSubReport(ExtractIpilerData(pileArea, pileNumber)))
        Try
            ShowOrExportReport(frmInsLlRecordViewer, pileNumber, isBatchExport)
            clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
        Finally
            frmInsLlRecordViewer.Dispose()
        End Try
    End Sub

    Private Sub ProcessPileReDrivingRecord(ByVal pileRecordDataTable As DataTable, ByVal pileReDriveRecordDataTable As DataTable, ByVal pileArea As String, ByVal pileNumber As String, ByVal isBatchExport As Boolean)
        Dim frmInsLlRecordViewer As New frmPileInsllRecordViewer("ReDrivePileRecord.rpt", "ReDrivePileRecordIPiler.rpt", GetReDriveMainReport(pileRecordDataTable, pileReDriveRecordDataTable), GetReDriveIPilerSubReport(ExtractRedriveIpilerData(pileArea, pileNumber)))
        Try
            ShowOrExportReport(frmInsLlRecordViewer, pileNumber, isBatchExport)
            clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
            clsGeneralMethods.DeleteFile(m_strTempSignatureFile2)
        Finally
            frmInsLlRecordViewer.Dispose()
        End Try
    End Sub

    Private Sub ShowOrExportReport(ByVal frmInsLlRecordViewer As frmPileInsllRecordViewer, ByVal pileNumber As String, ByVal isBatchExport As Boolean)
        If isBatchExport Then
            frmInsLlRecordViewer.ExportToPDF(m_strExportToFolder & "\" & pileNumber & ".pdf")
        Else
            Me.Cursor = Cursors.Default
            frmInsLlRecordViewer.ShowDialog()
        End If
    End Sub
#End Region

End Class

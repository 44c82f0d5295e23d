' Runs the pile installation record search form. On load it fills the area and diameter lists,
' each with a leading catch-all entry. Search turns the checked areas, diameter, optional date
' range and driven type into one of two queries; the resulting m_dtSource is bound to gridView,
' optionally after adding iPiler hammer drop values to each row. Grid edits go to the database
' cell by cell, while Remove Pile hides and deactivates one record and pushes that change through
' m_daAdapter. Batch Export runs bgWorkerExportBatchPDF behind a modal frmWatingStatus dialog, and
' the worker's completed handler closes that dialog; the filter handlers group date filtering by
' day and keep lblTotalRecord current.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Partial Public Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the diameter label and indicator-pile checkbox for the configured version, then binds
    ''' the lists. Each placeholder is inserted at index 0 because the other handlers give that
    ''' index a meaning: in the area list it means "All Areas", and in the diameter list it means no
    ''' diameter filter. Any exception is shown as a message, and the controls after the failing
    ''' step stay unbound.
    ''' </summary>
    Private Sub frmPileInsRecordSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Select Case g_DPSConfiguration.DPSVersionID
                Case GlobalEnum.DPSVersionOption.Piling
                    Me.lblPileDiameterTitle.Text = "Pile Diameter:"
                    Me.chkIndicatorPile.Visible = True
                Case GlobalEnum.DPSVersionOption.TPile
                    lblPileDiameterTitle.Text = "Pile Size:"
                    Me.chkIndicatorPile.Visible = False
            End Select

            ' Attaching the calc manager lets the Formula columns set in gridView_InitializeLayout
            ' be evaluated.
            gridView.CalcManager = Me.UltraCalcManager1

            ' Index 0 falls to the Both branch in btnSearch_Click, 1 selects initial drive and 2
            ' selects re-drive.
            cboDrivenType.SelectedIndex = 0
            ' Add All Areas Option
            Dim dt As DataTable = clsDBPileSchedule.GetPileAreaList
            Dim row As DataRow = dt.NewRow
            row(0) = "All Areas"
            dt.Rows.InsertAt(row, 0)
            cboPileArea.DataSource = dt
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"
            '' Add default "Select" option
            Dim dtDia As DataTable = clsDBPileSchedule.GetPileDiameterList
            Dim rowDia As DataRow = dtDia.NewRow
            rowDia(0) = "Select..."
            dtDia.Rows.InsertAt(rowDia, 0)
            cboPileDiameter.DataSource = dtDia
            cboPileDiameter.DisplayMember = "PileDiameter"
            cboPileDiameter.ValueMember = "PileDiameter"
            ' Starting on "Select..." means no diameter filter until the user picks a real entry,
            ' because btnSearch_Click reads the diameter only above index 0.
            cboPileDiameter.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the filters, runs one query, optionally adds iPiler hammer drop values, then binds
    ''' and lays out the grid and refreshes the area summary. The Finally block restores the cursor,
    ''' so the early Exit Sub returns also restore it.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim selectedPileAreas As New List(Of String)
            ' Stays an empty string when no diameter is chosen, and is passed to the query like
            ' that.
            Dim selectedPileDiameter As String = ""

            Dim selectAllAreas As Boolean = False
            Dim endDate As Date

            endDate = endDate.AddHours(23)
            endDate = endDate.AddMinutes(59)
            endDate = endDate.AddSeconds(59)


            ' Index 0 only sets selectAllAreas, so with "All Areas" alone checked,
            ' selectedPileAreas stays empty. Each other checked area is added with % appended,
            ' e.g. an area shown as A1 becomes "A1%".
            If cboPileArea.CheckedItems.Count > 0 Then
                For Each pileAreaItem In cboPileArea.CheckedIndices()
                    If pileAreaItem = 0 Then
                        selectAllAreas = True
                    ElseIf pileAreaItem > 0 Then
                        selectedPileAreas.Add(cboPileArea.GetItemText(cboPileArea.Items(pileAreaItem)) & "%")
                    End If
                Next
            Else
                ' With no area checked, the search goes on only in indicator-pile mode, which
                ' takes no area list.
                If Not chkIndicatorPile.Checked Then
                    MessageBox.Show("Please select at least one area", "Warning")
                    Exit Sub
                End If
            End If


            Dim startDate As Date
            If chkDate.Checked = True Then
                ' The round trip through ToShortDateString drops the time of day, so startDate is
                ' midnight of the picked day. endDate then becomes 23:59:59 of its day, so picking
                ' the same day in both pickers covers that whole day.
                startDate = Date.Parse(dtpStartDate.Value.ToShortDateString)
                endDate = Date.Parse(dtpEndDate.Value.ToShortDateString)
                endDate = endDate.AddHours(23)
                endDate = endDate.AddMinutes(59)
                endDate = endDate.AddSeconds(59)
            Else
                ' Assigning Nothing to a Date gives its default value, not null, so both bounds
                ' reach the query as midnight, 1 January of year 1.
                startDate = Nothing
                endDate = Nothing
            End If

            If cboPileDiameter.SelectedIndex > 0 Then
                selectedPileDiameter = cboPileDiameter.Text
            End If

            ' Indicator-pile mode ignores the checked areas and the driven type.
            If chkIndicatorPile.Checked Then
                m_dtSource = GetIndicatorPileInstalledList(selectedPileDiameter, startDate, endDate)
            ElseIf cboDrivenType.SelectedIndex = 1 Then
                m_dtSource = GetPileInstalledList(selectedPileAreas.ToArray, selectedPileDiameter, startDate, endDate, PileDrivenType.InitialDrive)
            ElseIf cboDrivenType.SelectedIndex = 2 Then
                m_dtSource = GetPileInstalledList(selectedPileAreas.ToArray, selectedPileDiameter, startDate, endDate, PileDrivenType.ReDrive)
            Else
                m_dtSource = GetPileInstalledList(selectedPileAreas.ToArray, selectedPileDiameter, startDate, endDate, PileDrivenType.Both)
            End If

            ' This pass runs after m_dtSource is filled and before it is bound, so the grid shows
            ' the added values. The table must already have the columns iPilerHammerDrop,
            ' HammerDrop-iPilerHammerDrop and AverageLast20HammerDrop.
            If chkIpilerHammerDrop.Checked Then
                ' VIEW REPORT OF IPILER HAMMER DROP DISCREPANCY FOR ONLY ONE AREA
                If selectedPileAreas.Count > 1 Then
                    ' Asks only when more than one specific area is checked; "All Areas" by itself
                    ' does not ask. Answering No returns before binding, so the grid keeps what
                    ' was bound before.
                    If MessageBox.Show("WARNING!!" & vbCrLf & "You are selecing more than one area to show the iPiler Hammer Drop Discrepancy. It will take time to do it." & vbCrLf & vbCrLf & "Are you sure you want to continue?", _
                                                   "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' VIEW REPORT OF IPILER HAMMER DROP DISCREPANCY FOR ONLY ONE AREA
                Dim dtHDIPiler As DataTable = clsDBiPiler.GetIPilersPerPileArea(selectedPileAreas.ToArray, selectAllAreas)

                For i As Integer = 0 To (m_dtSource.Rows.Count - 1)
                    If (m_dtSource.Rows.Count > 0) Then
                        Try
                            ' A failure on any row (a missing value, a cast, or the lookup) is
                            ' caught, so that row keeps its query values and the loop goes on to
                            ' the next row.
                            Dim dr As DataRow = m_dtSource.Rows(i)
                            Dim hammerDrop As Decimal = dr("HammerDrop")
                            Dim pileNumber As String = dr("PileNumber")
                            ' Element 0 of the returned strings is the last iPiler drop and
                            ' element 1 is the average, both converted to Decimal. For example, a
                            ' HammerDrop of 1.2 against a last iPiler drop of 1.0 stores a
                            ' difference of 0.2.
                            Dim lastHammerDropArr() As String = GetIpilerLastHammerDrop(pileNumber, dtHDIPiler)
                            Dim lastHammerDrop As Decimal = lastHammerDropArr(0)
                            Dim averageHammerDrop As Decimal = lastHammerDropArr(1)

                            dr("iPilerHammerDrop") = lastHammerDrop
                            dr("HammerDrop-iPilerHammerDrop") = Decimal.Subtract(hammerDrop, lastHammerDrop)
                            dr("AverageLast20HammerDrop") = averageHammerDrop
                        Catch ex As Exception

                        End Try

                    End If
                Next
            End If

            ' Binding raises gridView_InitializeLayout. The column settings below come after it,
            ' and they rely on the column names that the query returned.
            gridView.DataSource = m_dtSource
            ' Hide unnessesary columns
            gridView.DisplayLayout.Bands(0).Columns("PipeRecordID").Hidden = True
            ' In Piling, Area is hidden. In TPile, Area is shown read-only and the design-depth
            ' columns are hidden.
            Select Case g_DPSConfiguration.DPSVersionID
                Case GlobalEnum.DPSVersionOption.Piling
                    gridView.DisplayLayout.Bands(0).Columns("Area").Hidden = True
                Case GlobalEnum.DPSVersionOption.TPile
                    gridView.DisplayLayout.Bands(0).Columns("Area").CellActivation = Activation.NoEdit
                    gridView.DisplayLayout.Bands(0).Columns("DrivenDepth-DesignDepth").Hidden = True
                    gridView.DisplayLayout.Bands(0).Columns("DepthToTopOfSoil").Hidden = True
                    gridView.DisplayLayout.Bands(0).Columns("DesignDepth").Hidden = True
            End Select
            gridView.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
            gridView.DisplayLayout.Bands(0).Columns("IsOriginalPipe").Hidden = True
            gridView.DisplayLayout.Bands(0).Columns("ModifiedDate").Hidden = True
            gridView.DisplayLayout.Bands(0).Columns("IsActive").Hidden = True
            gridView.DisplayLayout.Bands(0).Columns("CreatedDate").Width = 200

            ' Set NoEdit columns
            gridView.DisplayLayout.Bands(0).Columns("DrivenDepth").CellActivation = Activation.NoEdit
            ' DrivenDepth and DrivenDepth-DesignDepth come from formulas, and the iPiler columns
            ' come from the hammer-drop pass, so none of these is typed in by the user.
            gridView.DisplayLayout.Bands(0).Columns("DrivenDepth-DesignDepth").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("RakeCorrection").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("DesignDepth").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("Re-Strike Set").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("Re-Striked Date").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("IPilerHammerDrop").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("HammerDrop-iPilerHammerDrop").CellActivation = Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns("AverageLast20HammerDrop").CellActivation = Activation.NoEdit

            ' Sorting by "Pile ID" with groupBy True makes each pile a group-by row with its
            ' records as children. Batch export reads the first child as the drive record and a
            ' second child, if there is one, as the re-drive record.
            gridView.DisplayLayout.Bands(0).SortedColumns.Add("Pile ID", False, True)

            ' A header click now selects the column instead of sorting it.
            gridView.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select

            ' Expand All Row
            gridView.Rows.ExpandAll(False)

            lblTotalRecord.Text = gridView.Rows.VisibleRowCount.ToString

            If Not chkIndicatorPile.Checked Then
                ' The area summary gets the same list, with the % suffixes, and is skipped in
                ' indicator-pile mode.
                LoadAreaSummary(selectedPileAreas)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the action by the clicked item's key. Unknown keys do nothing.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim key As String = e.Item.Key
            If key = "Remove Pile" Then
                ' Removal needs one active data row; a group-by row or a multi-row selection leads
                ' to "Please choose a record!". The record is not deleted: ModifiedDate and
                ' IsActive are set, the row is hidden, and m_daAdapter writes the change.
                If gridView.ActiveRow IsNot Nothing AndAlso gridView.Selected.Rows.Count <= 1 AndAlso Not gridView.ActiveRow.IsGroupByRow Then
                    If MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' The builder generates the adapter's update command from its select
                        ' command, so that command has to return the table's key column.
                        Dim lcb As SqlCommandBuilder = New SqlCommandBuilder(m_daAdapter)
                        ' The cell-update handler has already written each edited cell, so the
                        ' update finds its row by key alone, not by the values first read.
                        lcb.ConflictOption = ConflictOption.OverwriteChanges

                        ' Add the UpdateCommand for demonstration purposes 
                        lcb.GetUpdateCommand()
                        gridView.ActiveRow.Cells("ModifiedDate").Value = DateTime.Now
                        gridView.ActiveRow.Cells("IsActive").Value = False
                        gridView.ActiveRow.Hidden = True ' Hide the row
                        ' UpdateData commits pending grid edits into m_dtSource before Update
                        ' sends the changed rows to the database.
                        gridView.UpdateData()
                        m_daAdapter.Update(m_dtSource)
                    End If
                Else
                    MessageBox.Show("Please choose a record!")
                End If
            ElseIf key = "View Report" Then
                If gridView.ActiveRow IsNot Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The outer Finally block restores the cursor once the report call returns.
                    GeneratePileInstallationRecord(False)
                Else
                    MessageBox.Show("Please choose a record!")
                End If
            ElseIf key = "Batch Export" Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' Only an active row is checked here; the rows actually exported are the
                    ' selected rows, which DoWork reads.
                    If gridView.ActiveRow IsNot Nothing Then
                        If folderBrowserDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                            m_strExportToFolder = folderBrowserDlg.SelectedPath
                            m_WatingStatus = New frmWatingStatus("Exporting Pile Installation Record", bgWorkerExportBatchPDF)
                            ' The worker must be started before the modal dialog opens. ShowDialog
                            ' blocks until the completed handler closes the dialog, and only
                            ' then does "Done" appear.
                            bgWorkerExportBatchPDF.RunWorkerAsync()
                            m_WatingStatus.ShowDialog()
                            ' RunWorkerCompleted sets Abort when the worker failed, and Exit Try
                            ' then skips "Done".
                            If m_WatingStatus.DialogResult = Windows.Forms.DialogResult.Abort Then Exit Try
                            MessageBox.Show("Done")
                        End If
                    Else
                        MessageBox.Show("Please choose a record!")
                    End If
                Catch ex As Exception
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the pickers usable only while the date filter is on, which is the only time
    ''' btnSearch_Click reads them.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Dim strColumnCaption As String = e.Cell.Column.Header.Caption
        If strColumnCaption = "RakeCorrection" Then
            Dim rakeCorrection As String = e.Cell.Value
            Dim nRakeCorrection As Decimal
            Try
                ' Parsing only validates the text; the original string, not nRakeCorrection, is
                ' what gets stored.
                nRakeCorrection = clsGeneralMethods.ParseDecimal(rakeCorrection)
            Catch ex As Exception
                MessageBox.Show("Invalid Rake Correction! It must be a numerric")
                Exit Sub
            End Try

            Dim pileNumber As String = e.Cell.Row.Cells("PileNumber").Value
            Dim parPileNumber As New SqlParameter("@PileNumber", pileNumber)
            Dim rakeCorrectionDataTable As DataTable = clsDBRakeCorrection.GetDataTable(parPileNumber)
            ' Only the first matching rake-correction row for the pile is updated.
            If rakeCorrectionDataTable.Rows.Count > 0 Then
                Dim rakeCorrectionID = rakeCorrectionDataTable.Rows(0)("RakeCorrectionID")
                Dim rkID As Guid = If(rakeCorrectionID Is Nothing, Nothing, rakeCorrectionID)
                Dim parRakeCorrection As New SqlParameter("@RakeCorrection", rakeCorrection)
                clsDBRakeCorrection.Update(rkID, parRakeCorrection)
            Else
                clsDBRakeCorrection.Insert(pileNumber, rakeCorrection)
            End If

        ElseIf strColumnCaption <> "DrivenDepth-DesignDepth" And strColumnCaption <> "DrivenDepth" And strColumnCaption <> "HammerDrop-iPilerHammerDrop" And strColumnCaption <> "iPilerHammerDrop" Then  ' This check is used to avoid cycle updating
            Dim pipeRecordID = e.Cell.Row.Cells("PipeRecordID").Value
            Dim rkID As Guid = If(pipeRecordID Is Nothing, Nothing, pipeRecordID)
            ' Because the parameter name comes straight from the header caption, renaming a header
            ' changes the field name sent to the update.
            Dim parField As New SqlParameter("@" & strColumnCaption, e.Cell.Value)
            clsDBPileInstallationRecord.Update(rkID, parField)
        End If

    End Sub

    Private Sub gridView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        ' Format Datetime column
        e.Layout.Bands(0).Columns("CreatedDate").Format = "dd/MM/yyyy hh:mm:ss tt"
        e.Layout.Bands(0).Columns("CreatedDate").MaskInput = "{date} hh:mm:ss tt"
        ' Update Virtual Drive Depth
        e.Layout.Bands(0).Columns("DrivenDepth").Formula = "[PlatformRL]-[DrivenLength]+[RakeCorrection]"
        ' Update DrivenDepth-DesignDepth Column
        e.Layout.Bands(0).Columns("DrivenDepth-DesignDepth").Formula = "if([DesignDepth] <> """", [DrivenDepth]-[DesignDepth], """")"
        ' For example, PlatformRL 10, DrivenLength 25 and RakeCorrection 0.5 give a DrivenDepth of
        ' -14.5. Against a DesignDepth of -15, the difference column shows 0.500; when DesignDepth
        ' is empty, that column stays empty.
        e.Layout.Bands(0).Columns("DrivenDepth-DesignDepth").Format = "0.000"
        ' Format iPilerHammerDrop column
        e.Layout.Bands(0).Columns("iPilerHammerDrop").Format = "0"

        ' Activate Row Filtering
        With e.Layout.Override
            ' AllRowsInBand applies a filter to every row in the band, whichever group-by row
            ' holds it.
            .AllowRowFiltering = DefaultableBoolean.True
            .RowFilterMode = RowFilterMode.AllRowsInBand
        End With

    End Sub

#Region "Export Batch PDF"
    ''' <summary>
    ''' Walks the selected rows in order and exports each group-by row. Data rows selected on their
    ''' own are not exported but still count toward progress. With three selected rows the progress
    ''' reports are 0, 33 and 67, since progressVal is increased only after each report.
    ''' </summary>
    Private Sub bgWorkerExportBatchPDF_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerExportBatchPDF.DoWork
        Dim progressVal As Integer = 0

        ' The grid and the report viewers belong to the UI thread, so the selected rows are read there
        ' and each one is exported there through Invoke; between rows the dialog shows progress.
        Dim selectedRows As New List(Of UltraGridRow)
        Me.Invoke(New MethodInvoker(Sub() selectedRows.AddRange(gridView.Selected.Rows.Cast(Of UltraGridRow)())))
        Dim numberOfSelectedRows As Integer = selectedRows.Count
        Dim rowEnum As IEnumerator = selectedRows.GetEnumerator()
        While rowEnum.MoveNext()
            Dim currentRow As Infragistics.Win.UltraWinGrid.UltraGridRow = rowEnum.Current

            ' Cancellation is checked before each row starts, so a row that is already exporting
            ' always finishes.
            If bgWorkerExportBatchPDF.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            ' Invoke blocks the worker until this row's export is done, so rows go out one at a
            ' time. progressVal, read inside the lambda, still holds the current row's index.
            Me.Invoke(New MethodInvoker(Sub()
                ' Select The Row
                Try
                    Dim isCurrentRowIsPileRecord As Boolean
                    currentRow.Activated = True
                    isCurrentRowIsPileRecord = True

                    ' DO THE WORK
                    If currentRow.IsGroupByRow Then
                        Dim row As UltraGridGroupByRow = currentRow
                        Dim pipeRecordID As Guid = row.ChildBands(0).Rows(0).Cells("PipeRecordID").Value
                        Dim pileNumber As String = row.ChildBands(0).Rows(0).Cells("PileNumber").Value
                        Dim pileArea As String = row.ChildBands(0).Rows(0).Cells("Area").Value
                        ' The pile name is set before processing, so the error message and the
                        ' progress label name this pile.
                        m_strExportPileName = pileNumber
                        Dim pileRecordDataTable As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(pipeRecordID)
                        ' The same True flag goes to both the re-drive processor and the drive
                        ' processor.
                        If row.ChildBands(0).Rows.Count > 1 Then
                            ' Pile ReDrive
                            pipeRecordID = row.ChildBands(0).Rows(1).Cells("PipeRecordID").Value
                            Dim pileReDriveRecordDataTable As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(pipeRecordID)
                            ProcessPileReDrivingRecord(pileRecordDataTable, pileReDriveRecordDataTable, pileArea, pileNumber, True)

                        Else
                            ' Pile Driving
                            ProcessPileDrivingRecord(pileRecordDataTable, pileArea, pileNumber, True)
                        End If
                    End If

                    ' The temporary signature files are deleted after each row. An exception
                    ' raised earlier in the row skips these deletions.
                    clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                    clsGeneralMethods.DeleteFile(m_strTempSignatureFile2)

                    bgWorkerExportBatchPDF.ReportProgress(Convert.ToInt32(progressVal * (100 / numberOfSelectedRows)))

                Catch ex As Exception
                    ' The message is shown per pile and the loop goes on. Errors caught here never
                    ' reach e.Error in RunWorkerCompleted.
                    MessageBox.Show("Failed to export pile " & m_strExportPileName & ": " & ex.Message)
                End Try
            End Sub))

            progressVal = progressVal + 1
        End While
    End Sub

    Private Sub bgWorkerExportBatchPDF_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorkerExportBatchPDF.ProgressChanged
        ' Runs on the UI thread. After a skipped data row, the label still shows the previous
        ' pile's name.
        If m_WatingStatus IsNot Nothing Then
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
            m_WatingStatus.lblStatus.Text = "Exporting Pile " & m_strExportPileName
        End If
    End Sub

    Private Sub bgWorkerExportBatchPDF_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerExportBatchPDF.RunWorkerCompleted
        ' Also restores the cursor that the Batch Export branch set.
        Me.Cursor = Cursors.Default

        ' An error that stopped the export is shown, and the dialog closes as Abort so that the Batch
        ' Export handler does not show "Done".
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            m_WatingStatus.DialogResult = Windows.Forms.DialogResult.Abort
        End If
        ' Closing the dialog ends its modal loop in the Batch Export handler.
        m_WatingStatus.Close()
        m_WatingStatus.Dispose()
    End Sub

#End Region

    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' Adds every row in the grid's root collection to the selection, so Batch Export picks
        ' them up.
        gridView.Selected.Rows.AddRange(gridView.Rows.All())
    End Sub

    Private Sub btnMinimizeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinimizeAll.Click
        ' Passing True collapses nested rows as well.
        gridView.Rows.CollapseAll(True)
    End Sub

    Private Sub btnExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpandAll.Click
        gridView.Rows.ExpandAll(True)
    End Sub

    Private Sub btnMinSelectedPiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinSelectedPiles.Click
        ' Only group-by rows among the selected rows are collapsed; selected data rows are passed
        ' over.
        Dim groupByRow As UltraGridGroupByRow
        Dim rowEnum As Infragistics.Win.UltraWinGrid.RowEnumerator = gridView.Selected.Rows.GetEnumerator()
        While rowEnum.MoveNext()
            groupByRow = TryCast(rowEnum.Current, UltraGridGroupByRow)
            If groupByRow IsNot Nothing Then
                groupByRow.Expanded = False
            End If
        End While
    End Sub

    Private Sub btnExpandSelectedPiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExpandSelectedPiles.Click
        ' Only group-by rows among the selected rows are expanded.
        Dim groupByRow As UltraGridGroupByRow
        Dim rowEnum As Infragistics.Win.UltraWinGrid.RowEnumerator = gridView.Selected.Rows.GetEnumerator()
        While rowEnum.MoveNext()
            groupByRow = TryCast(rowEnum.Current, UltraGridGroupByRow)
            If groupByRow IsNot Nothing Then
                groupByRow.Expanded = True
            End If
        End While
    End Sub


#Region "Row Filtering Event"

    ''' <summary>
    ''' On DateTime columns, replaces every new condition with a DateFilterCondition built from it,
    ''' so the filter uses that class's matching.
    ''' </summary>
    Private Sub dgView_BeforeRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterChangedEventArgs) Handles gridView.BeforeRowFilterChanged
        If e.NewColumnFilter.Column.DataType = GetType(DateTime) Then
            Dim condList As Object() = e.NewColumnFilter.FilterConditions.All()
            e.NewColumnFilter.FilterConditions.Clear()
            For i As Integer = 0 To condList.Length - 1
                Dim oldCond As FilterCondition = condList(i)

                ' use the copy contructor to create one of the sub-classed conditions.
                Dim datefilter As DateFilterCondition = New DateFilterCondition(oldCond)

                e.NewColumnFilter.FilterConditions.Add(datefilter)
            Next i
        End If
    End Sub


    Private Sub dgView_AfterRowFilterDropDownPopulate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterDropDownPopulateEventArgs) Handles gridView.AfterRowFilterDropDownPopulate
        ' Rebuilds the filter drop-down of a DateTime column. The first four entries are kept as
        ' they are. The other values are reduced to one dd/MM/yyyy entry per day, compared by
        ' their text, so two records on the same day at different times give one entry.
        If e.Column.DataType = GetType(DateTime) Then
            ' Loop through items in the list and change the display text
            Dim listItems As ValueListItem() = New ValueListItem(e.ValueList.ValueListItems.Count - 1) {}
            e.ValueList.ValueListItems.CopyTo(listItems, 0)
            e.ValueList.ValueListItems.Clear()
            ' Get to the non special items
            For i As Integer = 0 To listItems.Length - 1

                If i > 3 Then
                    ' slam this value to just a short date
                    Dim d As Date = CType(listItems(i).DataValue, DateTime)
                    Dim shortDateString As String = d.ToString("dd/MM/yyyy")
                    Dim newItem As ValueListItem = New ValueListItem(d.Date, shortDateString)
                    ' Check if already there before you add it to the list
                    If e.ValueList.ValueListItems.All.Where(New Func(Of Object, Boolean)(Function(o) o.ToString = shortDateString)).Count = 0 Then
                        e.ValueList.ValueListItems.Add(newItem)
                    End If
                Else
                    ' Add back the "Select All" and "Custom" entries
                    e.ValueList.ValueListItems.Add(listItems(i))
                End If
            Next i
        End If
    End Sub


    Private Sub dgView_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles gridView.AfterRowFilterChanged
        ' After filtering, the label shows the count of rows that passed the filter.
        lblTotalRecord.Text = gridView.Rows.FilteredInRowCount.ToString
    End Sub

#End Region


#Region "CheckList Box"
    Private Sub cboPileArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPileArea.Click
        ' Clicking "All Areas" reads that entry's check state at the moment of the click and gives
        ' every other area the opposite state. Clicking any other area unchecks "All Areas".
        Dim intIndex As Integer = cboPileArea.SelectedIndex
        If intIndex = 0 Then
            Dim pileAreaCheckState As CheckState
            pileAreaCheckState = cboPileArea.GetItemCheckState(intIndex)
            If pileAreaCheckState = CheckState.Checked Then
                pileAreaCheckState = CheckState.Unchecked
            Else
                pileAreaCheckState = CheckState.Checked
            End If

            For i As Integer = 1 To cboPileArea.Items.Count - 1
                cboPileArea.SetItemCheckState(i, pileAreaCheckState)
            Next
        Else
            cboPileArea.SetItemCheckState(0, CheckState.Unchecked)
        End If

    End Sub
#End Region
End Class

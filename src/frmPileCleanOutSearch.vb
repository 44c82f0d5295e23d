' Searches CleanOutBackfill records by pile area, pile diameter and date range, shows them in an
' Infragistics grid, and writes cell edits straight back to the database. btnSearch_Click turns
' the combo and date choices into filter values and calls GetPileCleanOutList, which builds a
' parameterized SELECT and keeps its SqlDataAdapter in m_daAdapter. gridView_AfterCellUpdate
' reuses that adapter with a SqlCommandBuilder to save edits, so the adapter always matches the
' rows on screen. Deleting a record and removing duplicates both rerun the search to refresh the
' grid. Plug Depth Removed is computed in the grid from the formula set in InitializeLayout, using
' the calc manager attached on Load.
Imports System.Data.SqlClient
Public Class frmPileCleanOutSearch

    Private formParent As Form = Nothing
    Private frm As Form


    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    ''' <summary>
    ''' Dispatches on the explorer bar item Key ("Remove", "Import Excel" or "Export Excel"); other
    ''' keys do nothing, and any exception is shown as a message box.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strExplorerClick As String
        Dim btnClick As Boolean
        Dim frmImportStatus As frmPileCleanOutImportStatus
        Dim ImportFilePath As String
        Dim FileExtension As String
        Dim btnOK As Boolean
        Try
            strExplorerClick = e.Item.Key
            Select Case strExplorerClick
                Case "Remove"
                    ' Removal needs an active row and at most one selected row; with three rows
                    ' selected, "Please choose a record!" is shown even though a row is active.
                    btnClick = gridView.ActiveRow IsNot Nothing AndAlso gridView.Selected.Rows.Count() <= 1
                    If btnClick Then
                        btnOK = MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes
                        If btnOK Then
                            ' The key comes from the hidden CleanOutBackfillID column, so that
                            ' column must stay in the query even though it is not displayed.
                            Dim DeleteId As Guid = CType(gridView.ActiveRow.Cells("CleanOutBackfillID").Value, Guid)
                            clsDBCleanOutBackfill.Delete(DeleteId)
                            ' Reruns the search with Nothing arguments to refresh the grid; the
                            ' handler ignores sender and e, and it also rebuilds m_daAdapter for
                            ' later edits.
                            btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Import Excel"
                    btnClick = fileDialogBox.ShowDialog() = System.Windows.Forms.DialogResult.OK
                    If btnClick Then
                        ImportFilePath = fileDialogBox.FileName
                        ' The extension is lowercased, so "Data.XLSX" passes the check below.
                        FileExtension = IO.Path.GetExtension(ImportFilePath).ToLowerInvariant()
                        If System.IO.File.Exists(ImportFilePath) AndAlso (FileExtension = ".xls" Or FileExtension = ".xlsx") Then
                            frmImportStatus = New frmPileCleanOutImportStatus(ImportFilePath)
                            ' The import runs inside the status dialog; "Done" appears once that
                            ' modal dialog closes.
                            frmImportStatus.ShowDialog()
                            ' A form shown with ShowDialog is not disposed when it closes, so it
                            ' is disposed here.
                            frmImportStatus.Dispose()
                            MessageBox.Show("Done")
                        Else
                            MessageBox.Show("Please select an excel file!")
                        End If
                    End If
                Case "Export Excel"
                    btnClick = gridView.Rows.Count > 0
                    If btnClick Then
                        ' FilterIndex 1 preselects the first entry, the .xls filter.
                        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        SaveFileDialog1.FilterIndex = 1
                        SaveFileDialog1.RestoreDirectory = True

                        btnOK = SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK
                        If btnOK Then
                            Dim ExportFileName As String
                            ExportFileName = SaveFileDialog1.FileName
                            ExportToExcel(ExportFileName)
                        End If

                    Else
                        MessageBox.Show("There is no record on the grid view. Please do Search function first.", "Information")
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current grid, including its layout and computed column, to the chosen file. Every
    ''' failure path replaces the exporter with a new instance so the next attempt starts fresh.
    ''' </summary>
    Private Sub ExportToExcel(strFileName As String)
        Try
            UltraGridExcelExporter1.Export(Me.gridView, strFileName)
            MessageBox.Show("Done")
        Catch ioEx As System.IO.IOException
            ' A file that is locked by another process is recognised only by this text in the
            ' exception message.
            If ioEx.Message.Contains("it is being used by another process.") Then
                MessageBox.Show("Unable to replace file. Please close Excel file then try again.", "Information")
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter()
            Else
                MsgBox(ioEx.ToString())
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
            UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter()
        End Try
    End Sub

    ''' <summary>
    ''' Collects the filter values and rebinds the grid. strPileNumber starts as "%", which matches
    ''' every pile; choosing area "A1" makes it "%A1%".
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim tbList As DataTable
        Dim MaxDt As Date
        Dim MinDt As Date
        Dim strPileNumber As String = "%"
        Dim strPileDiameter As String = ""
        m_strPileNumber = ""
        MaxDt = New Date
        MaxDt = MaxDt.AddHours(23)
        MaxDt = MaxDt.AddMinutes(59)
        MaxDt = MaxDt.AddSeconds(59)

        ' Index 0 is the "Select..." placeholder row added on Load, so only a real choice applies
        ' a filter.
        If cboPileArea.SelectedIndex > 0 Then
            strPileNumber = strPileNumber + cboPileArea.Text + "%"
        End If

        If chkDate.Checked = True Then
            ' The round trip through a short date string drops the time of day. The end date then
            ' moves to 23:59:59 so BETWEEN covers the whole last day: an end value of 5 March
            ' 14:10 becomes 5 March 23:59:59.
            MinDt = Date.Parse(dtpStartDate.Value.ToShortDateString())
            MaxDt = Date.Parse(dtpEndDate.Value.ToShortDateString())
            MaxDt = MaxDt.AddHours(23)
            MaxDt = MaxDt.AddMinutes(59)
            MaxDt = MaxDt.AddSeconds(59)
        Else
            ' The default Date value tells GetPileCleanOutList to leave out the date clause.
            MinDt = New Date
            MaxDt = New Date
        End If

        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If

        tbList = GetPileCleanOutList(strPileNumber, strPileDiameter, MinDt, MaxDt)
        gridView.DataSource = tbList
        ' The ID column is hidden but stays bound, because deletes and updates rely on it.
        gridView.DisplayLayout.Bands(0).Columns("CleanOutBackfillID").Hidden = True

        ' The computed column is read-only in the grid; AfterCellUpdate also ignores it.
        gridView.DisplayLayout.Bands(0).Columns("Plug Depth Removed").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        gridView.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy

        lblTotalRecord.Text = tbList.Rows.Count.ToString()
    End Sub

    ''' <summary>
    ''' Appends optional clauses to a fixed SELECT. Only literal SQL text is concatenated, and every
    ''' user value goes through a parameter. Plug Depth Removed is selected as an empty placeholder
    ''' column, which the grid formula then fills.
    ''' </summary>
    Private Function GetPileCleanOutList(strPileNumber As String, strPileDiameter As String, ByVal startDate As Date, ByVal endDate As Date) As DataTable
        Dim tbList As DataTable
        Dim clauseWhere As String
        Dim command As String
        tbList = New DataTable("PreDrilling")

        Try
            command = "SELECT  [CleanOutBackfillID], [PileNumber], [PlugDepthBefore] as [Plug Depth Before], [PlugDepthAfter] as [Plug Depth After], '' as [Plug Depth Removed], CAST([ProcessDate] AS DATE) as [Date], [Comment] " & _
                  "FROM [CleanOutBackfill]  WHERE [PileNumber] LIKE @PileNumber "

            If strPileDiameter <> "" Then
                command = command + " AND PileNumber IN (Select PileNumber from PileSchedule WHERE PileDiameter = @PileDiameter)"
            End If

            ' Comparing with Nothing compares with the default Date, so the date range applies
            ' only when the checkbox set real dates.
            If startDate <> Nothing Then
                command = command + " AND [ProcessDate] BETWEEN @StartDate AND @EndDate"
            End If
            ' Sorts on characters 1–4 of PileNumber, then on characters 9–12.
            command = command + " ORDER BY SUBSTRING([PileNumber], 1 , 4) ASC, SUBSTRING(PileNumber, 9, 4) ASC"

            ' The previous adapter is disposed. The new one is kept in the field because
            ' gridView_AfterCellUpdate generates its UPDATE from this adapter's SELECT.
            If m_daAdapter IsNot Nothing Then
                m_daAdapter.Dispose()
            End If
            m_daAdapter = New SqlDataAdapter(command, g_strConnectionString)

            ' Parameters are added under the same conditions as their clauses, so each placeholder
            ' in the command text gets a value.
            If startDate <> Nothing Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@StartDate", startDate)
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@EndDate", endDate)
            End If
            If strPileDiameter <> "" Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileDiameter", strPileDiameter)
            End If
            m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileNumber", strPileNumber)
            m_daAdapter.Fill(tbList)
        Catch ex As Exception
            Throw ex
        End Try
        Return tbList
    End Function

    Private m_strPileNumber As String = ""
    ''' <summary>
    ''' Holds the adapter from the latest search, which cell edits reuse to write changes back.
    ''' </summary>
    Private m_daAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Attaches the calc manager so formula columns compute, then fills both combos with a
    ''' "Select..." row at index 0, which the search treats as no filter.
    ''' </summary>
    Private Sub frmPileCleanOutSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tbPilearea As DataTable
        Dim rowNew As DataRow
        Dim tbPileDiameter As DataTable
        Dim rowNewPileDiameter As DataRow
        Try
            gridView.CalcManager = Me.UltraCalcManager1

            tbPilearea = clsDBPileSchedule.GetPileAreaList()

            rowNew = tbPilearea.NewRow()
            rowNew.Item(0) = "Select..."
            tbPilearea.Rows.InsertAt(rowNew, 0)
            cboPileArea.DataSource = tbPilearea
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"
            If tbPilearea.Rows.Count() > 0 Then
                cboPileArea.SelectedIndex = 0

                tbPileDiameter = clsDBPileSchedule.GetPileDiameterList()
                rowNewPileDiameter = tbPileDiameter.NewRow()
                rowNewPileDiameter.Item(0) = "Select..."
                tbPileDiameter.Rows.InsertAt(rowNewPileDiameter, 0)
                cboPileDiameter.DataSource = tbPileDiameter
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The date pickers are usable only while the date filter is switched on.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkDate.CheckedChanged
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' Saves each edit as soon as it is made. The row is committed, the grid values are pushed into
    ''' the DataTable, and the command builder derives an UPDATE from the adapter's SELECT. Changes
    ''' to the computed column are skipped because its values are calculated, not stored.
    ''' </summary>
    Private Sub gridView_AfterCellUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Dim tmpHeaderName As String
        tmpHeaderName = e.Cell.Column.Header.Caption
        If tmpHeaderName = "Plug Depth Removed" Then
            Exit Sub
        End If

        Try
            gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.CommitRow)
            gridView.UpdateData()
            Dim cmdbuilder As New SqlCommandBuilder(m_daAdapter)
            cmdbuilder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure, every pending change in the bound table is reverted so the grid shows
            ' the last accepted values again.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation, runs the database-side duplicate cleanup and then reruns the search
    ''' to show the result.
    ''' </summary>
    Private Sub btnRemoveDuplicateRow_Click(sender As Object, e As EventArgs) Handles btnRemoveDuplicateRow.Click
        Dim btnClick As Boolean
        btnClick = MessageBox.Show("Are you sure you want to remove duplicate? Have you tried to sync data?", "Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes
        If btnClick Then
            Try
                clsDBCleanOutBackfill.RemoveDuplicatePileNumberRecords()
                MessageBox.Show("Done. Recommend: Please sync data.")
                btnSearch_Click(Nothing, Nothing)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub gridView_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        ' If Plug Depth Before is 2.5 and Plug Depth After is 4.0, the cell shows 1.500.
        e.Layout.Bands(0).Columns("Plug Depth Removed").Formula = "[Plug Depth After]-[Plug Depth Before]"
        e.Layout.Bands(0).Columns("Plug Depth Removed").Format = "0.000"
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        ' Selects every row so that Copy to Clipboard can take the whole result.
        Me.gridView.Selected.Rows.AddRange(Me.gridView.Rows.All)
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        ' Copies the selected rows; the Copy multi-cell operation enabled during search allows
        ' this.
        Me.gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.Copy, False, False)
    End Sub
End Class

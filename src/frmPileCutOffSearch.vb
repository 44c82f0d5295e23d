' Windows form for searching pile cut-off records. Results show in a grid that can be edited,
' exported to Excel or copied, and a single row can be deleted; records can also be imported from
' an Excel file. The search button fills the grid either from a query built here against the
' PileCutOff table (Completed) or from clsDBPileCutOff.GetRemainingPileCutOff (Remaining), and
' m_blnCompletedShown records which of the two is on screen. That flag and the adapter kept from
' the last Completed query are the shared state: deleting, and writing cell edits back to the
' database, happen only when the flag is set, and the write-back reuses that adapter's select
' command. Load must run first so the combo boxes carry their placeholder rows at index 0.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.IO
Public Class frmPileCutOffSearch

    Private formParent As Form = Nothing
    Private frm As Form
    Private m_strPileNumber As String = ""
    ''' <summary>
    ''' Adapter from the most recent Completed search. It is replaced on each such search and reused
    ''' by gridView_AfterCellUpdate to build its UPDATE command.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter
    ''' <summary>
    ''' True after a Completed search and False after a Remaining search; it gates both deletion and
    ''' database write-back.
    ''' </summary>
    Private m_blnCompletedShown As Boolean = False

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        Me.formParent = frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            Select Case e.Item.Key
                Case "Remove"
                    ' Deletion needs an active row and no more than one selected row, so a Select
                    ' All over several rows gets the prompt below instead.
                    If gridView.ActiveRow IsNot Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                        ' Records are not deleted while the grid shows the result of a Remaining search.
                        If Not m_blnCompletedShown Then
                            MessageBox.Show("Cannot delete remaining record")
                            Exit Sub
                        End If
                        If MessageBox.Show("Are you sure you want to delete this record?", _
                                           "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                            ' The ID column is hidden in the Completed layout but still present in
                            ' the bound table, so the key can be read from the active row.
                            Dim pileCutOffID As Guid = CType(gridView.ActiveRow.Cells("PileCutOffID").Value, Guid)

                            clsDBPileCutOff.Delete(pileCutOffID)

                            ' Re-running the search with the current filters refreshes the grid
                            ' and the row count after the delete.
                            Call btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Import Excel"
                    Dim dlg As DialogResult = fileDialogBox.ShowDialog()
                    If dlg = Windows.Forms.DialogResult.OK Then
                        Dim fileName As String = fileDialogBox.FileName
                        ' The extension is lowercased so .XLS and .Xlsx pass the check; a name
                        ' with no extension yields an empty string and is rejected.
                        Dim extension As String = Path.GetExtension(fileName).ToLowerInvariant()
                        If File.Exists(fileName) AndAlso (extension = ".xls" Or extension = ".xlsx") Then

                            ' The status form is shown modally with the chosen file name and
                            ' disposed afterwards, because a form shown with ShowDialog is not
                            ' disposed when it closes.
                            Dim frmImport As New frmPileCutOffImportStatus(fileName)
                            frmImport.ShowDialog()
                            frmImport.Dispose()
                            MessageBox.Show("Done")
                        Else
                            MessageBox.Show("Please select an excel file!")
                        End If
                    End If
                Case "Export Excel"
                    ' Export is offered only once a search has put rows in the grid.
                    If gridView.Rows.Count > 0 Then
                        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        SaveFileDialog1.FilterIndex = 1
                        SaveFileDialog1.RestoreDirectory = True
                        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim strFileName As String = SaveFileDialog1.FileName
                            Call ExportToExcel(strFileName)
                        End If
                    Else
                        MessageBox.Show("There is no record on the grid view. Please do Search function first.", _
                                        "Information")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Me.m_strPileNumber = ""
        Dim dtPileCutOff As DataTable
        Dim startDate, endDate As DateTime
        ' The pile area becomes a LIKE pattern matched against PileNumber. With no area chosen it
        ' is just %, which matches every pile; choosing area A1 gives %A1%.
        Dim strPileArea As String = "%"
        Dim strPileDiameter As String = ""

        endDate = endDate.AddHours(23)
        endDate = endDate.AddMinutes(59)
        endDate = endDate.AddSeconds(59)

        ' Index 0 is the Select... placeholder added in Load, so only a real choice narrows the
        ' search.
        If cboPileArea.SelectedIndex > 0 Then
            strPileArea = strPileArea & cboPileArea.Text & "%"
        End If

        If chkDate.Checked Then

            ' Round-tripping through the short date string drops the time of day, so the start is
            ' midnight of the chosen day.
            startDate = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
            endDate = DateTime.Parse(dtpEndDate.Value.ToShortDateString)

            ' Moving the end to 23:59:59 keeps the whole end day inside BETWEEN; an end date of 5
            ' March becomes 5 March 23:59:59.
            endDate = endDate.AddHours(23)
            endDate = endDate.AddMinutes(59)
            endDate = endDate.AddSeconds(59)
        Else
            ' Nothing leaves both dates at DateTime.MinValue, which GetPileCutOffList reads as no
            ' date filter.
            startDate = Nothing
            endDate = Nothing
        End If

        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If

        ' Status index 0 is the Completed view built here from the PileCutOff table; any other
        ' index shows the Remaining list.
        If cboCutOffStatus.SelectedIndex = 0 Then
            dtPileCutOff = GetPileCutOffList(strPileArea, strPileDiameter, startDate, endDate)

            gridView.DataSource = dtPileCutOff
            m_blnCompletedShown = True

            ' The IDs stay in the bound table for delete and update but are hidden from the user.
            gridView.DisplayLayout.Bands(0).Columns("PileCutOffID").Hidden = True
            gridView.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True

            lblTotalRecord.Text = dtPileCutOff.Rows.Count.ToString
        Else
            dtPileCutOff = clsDBPileCutOff.GetRemainingPileCutOff(strPileArea, strPileDiameter)
            gridView.DataSource = dtPileCutOff
            m_blnCompletedShown = False
            ' The first three columns of the Remaining view are read-only. Edits elsewhere reach
            ' only the local table, because the flag is False.
            gridView.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            gridView.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            lblTotalRecord.Text = dtPileCutOff.Rows.Count.ToString
        End If

        ' Allowing multi-cell copy is what lets btnCopyToClipboard_Click put the selection on the
        ' clipboard.
        gridView.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.Copy

    End Sub

    ''' <summary>
    ''' Builds and runs the Completed query; the strPileNumber argument is the LIKE pattern from
    ''' btnSearch_Click. Each optional clause is matched by its parameters being added, so a
    ''' parameter is bound only when its placeholder is in the SQL.
    ''' </summary>
    Private Function GetPileCutOffList(ByVal strPileNumber As String, ByVal strPileDiameter As String, _
                                        ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim dtPileCutOff As New DataTable("PileCutOff")

        Try
            Dim strQuery As String

            strQuery = "SELECT [PileCutOffID], [LocationID], [PileNumber], " & _
                                        "[TypeOfCut], [FinalCut], [ActualOffCutLength] as [OffCutLength], " & _
                                        "[PlugDepthFromTOL], CAST([CutOffDate] AS DATE) as [CutOffDate], [Comment] " & _
                                        "FROM [PileCutOff] " & _
                                        " WHERE [PileNumber] LIKE @PileNumber "
            If strPileDiameter <> "" Then
                strQuery += " AND PileNumber IN (Select PileNumber from PileSchedule " & _
                "WHERE PileDiameter = @PileDiameter)"
            End If
            If startDate <> Nothing Then
                strQuery += " AND [CutOffDate] BETWEEN @StartDate AND @EndDate"
            End If

            ' Rows sort by the first four characters of PileNumber, then characters 9 to 12, then
            ' cut-off date.
            strQuery += " ORDER BY SUBSTRING([PileNumber], 1 , 4) ASC, SUBSTRING(PileNumber, 9, 4) ASC, CutOffDate ASC"

            ' The previous adapter is disposed and replaced, and the new one stays in the field
            ' for gridView_AfterCellUpdate.
            If Not m_daAdapter Is Nothing Then
                m_daAdapter.Dispose()
            End If

            m_daAdapter = New SqlDataAdapter(strQuery, g_strConnectionString)

            If startDate <> Nothing Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@StartDate", startDate)
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@EndDate", endDate)
            End If

            If strPileDiameter <> "" Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileDiameter", strPileDiameter)
            End If

            m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileNumber", strPileNumber)
            m_daAdapter.Fill(dtPileCutOff)

        Catch ex As Exception
            Throw ex
        End Try

        Return dtPileCutOff
    End Function

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            ' Writes the grid's contents to the chosen file through the Infragistics exporter.
            UltraGridExcelExporter1.Export(gridView, strFileName)
            MessageBox.Show("Done")
        Catch ioEx As IO.IOException
            ' A file held open elsewhere is recognized by the text of the exception message. Every
            ' failure path swaps in a fresh exporter instance before the next attempt.
            If ioEx.Message.Contains("it is being used by another process.") Then
                MessageBox.Show("Unable to replace file. Please close Excel file then try again.", "Information")
                UltraGridExcelExporter1 = New UltraGridExcelExporter
            Else
                MsgBox(ioEx.ToString())
                UltraGridExcelExporter1 = New UltraGridExcelExporter
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
            UltraGridExcelExporter1 = New UltraGridExcelExporter
        End Try
    End Sub

    Private Sub frmPileCutOffSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'Load default data on selection
            cboCutOffStatus.SelectedIndex = 0

            ' A Select... row is inserted at index 0 of each list so that SelectedIndex 0 means no
            ' filter in btnSearch_Click; the text goes into the first column.
            Dim dtPileArea As DataTable = clsDBPileSchedule.GetPileAreaList
            Dim dtNewRow As DataRow = dtPileArea.NewRow
            dtNewRow(0) = "Select..."
            dtPileArea.Rows.InsertAt(dtNewRow, 0)

            cboPileArea.DataSource = dtPileArea
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            If dtPileArea.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0

                Dim dtPileDiameter As DataTable = clsDBPileSchedule.GetPileDiameterList
                Dim newRowNew As DataRow = dtPileDiameter.NewRow
                newRowNew(0) = "Select..."
                dtPileDiameter.Rows.InsertAt(newRowNew, 0)

                cboPileDiameter.DataSource = dtPileDiameter
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The date pickers are usable only while the date filter is on; btnSearch_Click ignores them
    ''' otherwise.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged

        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' Every cell edit commits the row, and while a Completed search is shown it writes the row straight to the database. The update command
    ''' is built from the select query of the last Completed search.
    ''' </summary>
    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate

        Try
            ' Committing the row and calling UpdateData pushes the edit into the bound DataTable
            ' before anything is saved; for a Remaining search the change stops there.
            gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.CommitRow)
            gridView.UpdateData()
            If Not m_blnCompletedShown Then Exit Sub

            ' The command builder derives the UPDATE from the select text of the last Completed
            ' query, which includes PileCutOffID.
            Dim cmdBuilder As New SqlCommandBuilder(m_daAdapter)
            cmdBuilder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True

            ' Only rows changed in the DataTable are sent. If saving fails, RejectChanges returns
            ' every pending edit in the table to its last accepted values, so the grid drops the
            ' unsaved edits.
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' Selecting every row lets the copy button take the whole grid, but Remove then refuses
        ' because more than one row is selected.
        gridView.Selected.Rows.AddRange(CType(gridView.Rows.All, Infragistics.Win.UltraWinGrid.UltraGridRow()))
    End Sub

    Private Sub btnCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToClipboard.Click
        gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.Copy, False, False)
    End Sub

    Private Sub gridView_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles gridView.AfterRowFilterChanged
        ' After filtering, the total counts only the rows that pass the grid filter, not every row
        ' in the table.
        lblTotalRecord.Text = gridView.Rows.FilteredInRowCount.ToString
    End Sub
End Class

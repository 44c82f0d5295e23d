' A pipe browsing window: the user narrows pipe records with combo boxes, a pipe number box and an
' optional date range, and the search handler binds the matching rows to the grid with the PipeID
' column hidden. Explorer bar items act on the grid's active, selected or all rows to add, edit,
' delete, print labels, import or export to Excel. Most of these actions end by calling the search
' handler again to reload the grid. The search relies on the load handler having put an "All" row
' at index 0 of the two list-backed combo boxes.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

Public Class frmPipeView
#Region "Field"
    Private formParent As Form = Nothing
    ''' <summary>
    ''' Holds whichever dialog the explorer bar opened last; it is reused for the add/edit and
    ''' import dialogs.
    ''' </summary>
    Private frm As Form
#End Region

#Region "Constructor"
    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub
#End Region

#Region "UltraExplorerBar"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strItemKey As String = e.Item.Key
            Select Case strItemKey
                Case "Add"
                    Dim ID As Guid
                    ' ShowDialog blocks until the dialog closes, so the search run afterwards
                    ' reloads whatever the dialog saved.
                    frm = New frmPipeAddEdit(ID)
                    frm.ShowDialog()
                    frm.Dispose()
                    btnSearch_Click(Nothing, Nothing)
                Case "Edit"
                    ' Editing needs an active row and no multi-row selection; with nothing
                    ' selected, the active row is still edited.
                    If Not gridView.ActiveRow Is Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                        Dim ID As Guid = CType(gridView.ActiveRow.Cells("PipeID").Value, Guid)
                        frm = New frmPipeAddEdit(ID)
                        frm.ShowDialog()
                        frm.Dispose()
                        btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a Pipe!")
                    End If
                Case "Remove"
                    If Not gridView.ActiveRow Is Nothing Then
                        If MessageBox.Show("Are you sure you want to delete this Pipe?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' With zero or one selected row only the active row is deleted; with
                            ' several, each selected row is deleted by its own call and the grid
                            ' is reloaded once at the end.
                            If gridView.Selected.Rows.Count <= 1 Then
                                Dim ID As Guid = CType(gridView.ActiveRow.Cells("PipeID").Value, Guid)
                                clsDBPipe.Delete(ID)
                                btnSearch_Click(Nothing, Nothing)
                            Else
                                Dim ActiveRow As UltraGridRow
                                For Each ActiveRow In gridView.Selected.Rows
                                    Dim ID As Guid = CType(ActiveRow.Cells("PipeID").Value, Guid)
                                    clsDBPipe.Delete(ID)
                                Next
                                btnSearch_Click(Nothing, Nothing)
                            End If
                        End If
                    Else
                        MessageBox.Show("Please choose a Pipe!")
                    End If
                Case "Print Label"
                    If Not gridView.ActiveRow Is Nothing Then
                        If MessageBox.Show("Are you sure you want to print Pipe label from selected row(s)?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim ActiveRow As UltraGridRow
                            ' Only rows in the selection are printed, one label call per row; the
                            ' active-row check above only decides whether the prompt appears.
                            For Each ActiveRow In gridView.Selected.Rows
                                Dim ID As Guid = CType(ActiveRow.Cells("PipeID").Value, Guid)
                                clsGeneralMethods.PrintPipeLabel(ID)
                            Next
                        End If
                    Else
                        MessageBox.Show("Please choose a Pipe!")
                    End If
                Case "Print All Label"
                    If gridView.Rows.Count > 0 Then
                        If MessageBox.Show("Are you sure you want to print all Pipe label from the grid view?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim ActiveRow As UltraGridRow
                            ' Walks every row currently in the grid, so the labels match the last
                            ' search result.
                            For Each ActiveRow In gridView.Rows
                                Dim ID As Guid = CType(ActiveRow.Cells("PipeID").Value, Guid)
                                clsGeneralMethods.PrintPipeLabel(ID)
                            Next
                        End If
                    Else
                        MessageBox.Show("There is no Pipe record!")
                    End If
                Case "Import From Excel"
                    Dim ID As Guid
                    frm = New frmPipeImport(ID)
                    frm.ShowDialog()
                Case "Export Excel"
                    If gridView.Rows.Count > 0 Then
                        ' FilterIndex is 1-based, so 1 preselects the xls entry.
                        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        SaveFileDialog1.FilterIndex = 1
                        SaveFileDialog1.RestoreDirectory = True
                        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim strFileName As String = SaveFileDialog1.FileName
                            ExportToExcel(strFileName)
                        End If
                    Else
                        MessageBox.Show("There is no record on the grid view. Please do Search function first.", "Information")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "Search"
    ''' <summary>
    ''' Also called with Nothing arguments as the reload step after edits, deletes and duplicate
    ''' removal; neither argument is read.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Dim ConnoteNo As String = ""
        Dim PipeNumber As String = txtPipeNumber.Text.Trim
        Dim PileDiameter As String = ""
        Dim DrivingBands As Nullable(Of Boolean)
        Dim dtStartDate As DateTime
        Dim dtEndDate As DateTime

        ' Index 0 is the "All" row added on load, so only a real choice copies its text into the
        ' filter.
        If cboConnoteNo.SelectedIndex > 0 Then
            ConnoteNo = cboConnoteNo.Text.Trim
        End If

        If cboPileDiameter.SelectedIndex > 0 Then
            PileDiameter = cboPileDiameter.Text.Trim
        End If

        ' Index 1 means True and 2 means False; index 0 leaves DrivingBands as Nothing.
        If cboDrivingBands.SelectedIndex = 1 Then
            DrivingBands = True
        ElseIf cboDrivingBands.SelectedIndex = 2 Then
            DrivingBands = False
        End If

        ' When unchecked, both dates keep DateTime's default value and are still passed to the
        ' search.
        If chkStartDate.Checked Then
            ' Formatting to a short date and parsing back drops the time of day, using the current
            ' culture both ways.
            dtStartDate = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
            dtEndDate = DateTime.Parse(dtpEndDate.Value.ToShortDateString)
            ' Pushes the end to the last second of the chosen day: a pick at 14:20 becomes
            ' 00:00:00, then 23:59:59 on the same day.
            dtEndDate = dtEndDate.AddHours(23)
            dtEndDate = dtEndDate.AddMinutes(59)
            dtEndDate = dtEndDate.AddSeconds(59)
        End If

        Dim dt As DataTable

        ' Index 0 passes Nothing explicitly, so only a Yes or No choice filters on driving bands.
        If cboDrivingBands.SelectedIndex = 0 Then
            dt = clsDBPipe.GetPipeForSearching(ConnoteNo, PipeNumber, PileDiameter, Nothing, dtStartDate, dtEndDate)
        Else
            dt = clsDBPipe.GetPipeForSearching(ConnoteNo, PipeNumber, PileDiameter, DrivingBands, dtStartDate, dtEndDate)
        End If

        ' Rebinding rebuilds the grid's columns, so PipeID must be hidden again after every
        ' search; the item handlers still read it from each row.
        gridView.DataSource = dt
        gridView.DisplayLayout.Bands(0).Columns("PipeID").Hidden = True
        lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub
#End Region
    ''' <summary>
    ''' Fills the filter lists before any search can run; a failure here shows the message and
    ''' leaves the lists as they were.
    ''' </summary>
    Private Sub frmPipeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim objDT As DataTable = clsDBPipe.GetPipeConnoteList()
            Dim newRow As DataRow
            newRow = objDT.NewRow()
            newRow("ConnoteNo") = "All"
            ' Inserting at position 0 is what makes SelectedIndex 0 mean "All" in the search
            ' handler.
            objDT.Rows.InsertAt(newRow, 0)
            cboConnoteNo.DataSource = objDT
            cboConnoteNo.DisplayMember = "ConnoteNo"
            cboConnoteNo.ValueMember = "ConnoteNo"
            cboConnoteNo.SelectedIndex = 0

            Dim objDT2 As DataTable = clsDBPileSchedule.GetPileDiameterList()
            Dim newRow2 As DataRow
            newRow2 = objDT2.NewRow()
            ' Sets the first column by position, while the combo displays the column named
            ' PileDiameter.
            newRow2(0) = "All"
            objDT2.Rows.InsertAt(newRow2, 0)
            cboPileDiameter.DataSource = objDT2
            cboPileDiameter.DisplayMember = "PileDiameter"
            cboPileDiameter.ValueMember = "PileDiameter"
            cboPileDiameter.SelectedIndex = 0

            cboDrivingBands.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The date pickers are enabled only while the box is ticked; the search reads them only in
    ''' that case.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStartDate.CheckedChanged
        dtpStartDate.Enabled = chkStartDate.Checked
        dtpEndDate.Enabled = chkStartDate.Checked
    End Sub
    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            ' Writes the grid's current rows, so the export reflects the last search.
            UltraGridExcelExporter1.Export(gridView, strFileName)
        Catch ex As IO.IOException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub btnRemoveDuplicateRow_Click(sender As Object, e As EventArgs) Handles btnRemoveDuplicateRow.Click
        ' On Yes, removal is left to clsDBPipe, and the grid is then reloaded so removed rows
        ' disappear.
        If MessageBox.Show("Are you sure you want to remove duplicate? Have you tried to sync data?", "Information", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Try
                clsDBPipe.RemoveDuplicatePipeNumberRecords()
                MessageBox.Show("Done. Recommend: Please sync data.")
                btnSearch_Click(Nothing, Nothing)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
End Class

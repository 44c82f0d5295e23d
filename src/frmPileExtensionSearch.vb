' Searches pile extension records in a SQL Server table by pile area, pile diameter and an
' optional creation-date range, and shows them in a grid. From the grid the user can delete a
' record, export the grid to Excel, or edit cells that are saved straight back to the database.
' The search handler turns the control values into filter values and passes them to the query
' function, which keeps its data adapter in a form field. The cell-update handler reuses that same
' adapter to write edits, so edits can only be saved after a search has run. A delete reruns the
' search to refresh the grid.
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Public Class frmPileExtensionSearch
    Private formParent As Form = Nothing
    Private frm As Form
    Dim m_strPileNumber As String = ""
    Dim m_strTempSignatureFile As String = ""
    ''' <summary>
    ''' Created by each search and kept so the cell-update handler can build its UPDATE command from
    ''' the same SELECT text.
    ''' </summary>
    Dim m_daAdapter As SqlClient.SqlDataAdapter
    Dim m_WatingStatus As frmWatingStatus
    Private m_strExportToFolder As String = ""
    Private m_strExportPileName As String = ""


    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Remove"
                    ' Works on the active row only, and only when no more than one row is
                    ' selected.
                    If Not gridView.ActiveRow Is Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                        If System.Windows.Forms.MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                            Dim intPipeExtensionID As Guid = gridView.ActiveRow.Cells("PipeExtensionID").Value
                            clsDBPipeExtension.Delete(intPipeExtensionID)

                            ' Reruns the search with the current filters, so the deleted row
                            ' leaves the grid and the total count is refreshed.
                            btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Export Excel"
                    If gridView.Rows.Count > 0 Then
                        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                        SaveFileDialog1.FilterIndex = 1
                        SaveFileDialog1.RestoreDirectory = True
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim strFilePath As String = SaveFileDialog1.FileName
                            ExportToExcel(strFilePath)
                        End If
                    Else
                        MessageBox.Show("There is no record on the grid view. Please do Search function first.", "Information")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        m_strPileNumber = ""

        Dim dtNew As DataTable
        Dim dteStartDate As DateTime
        Dim dteEndDate As DateTime
        ' Starts as a bare wildcard so the LIKE filter matches every pile number when no area is
        ' chosen. Choosing area "A1" gives "%A1%".
        Dim strPileArea As String = "%"
        Dim strPileDiameter As String = ""

        dteEndDate = dteEndDate.AddHours(23)
        dteEndDate = dteEndDate.AddMinutes(59)
        dteEndDate = dteEndDate.AddSeconds(59)

        ' Index 0 is the "Select..." placeholder row added on load, so only a real choice narrows
        ' the search.
        If cboPileArea.SelectedIndex > 0 Then
            strPileArea = strPileArea & cboPileArea.Text & "%"
        End If

        If chkDate.Checked Then
            ' Parsing the short date string drops the time of day, so the start is midnight. The
            ' end date is then pushed to 23:59:59 to include that whole day. For example, an end
            ' of the 5th at 10:00 becomes the 5th at 23:59:59.
            dteStartDate = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
            dteEndDate = DateTime.Parse(dtpEndDate.Value.ToShortDateString)
            dteEndDate = dteEndDate.AddHours(23)
            dteEndDate = dteEndDate.AddMinutes(59)
            dteEndDate = dteEndDate.AddSeconds(59)
        Else
            ' Nothing for a DateTime is DateTime.MinValue. GetPileExtensionList takes that value
            ' to mean no date filter.
            dteStartDate = Nothing
            dteEndDate = Nothing
        End If

        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If

        ' The area pattern goes into the parameter named strPileNumber and is matched with LIKE
        ' against PileNumber.
        dtNew = GetPileExtensionList(strPileArea, strPileDiameter, dteStartDate, dteEndDate)

        gridView.DataSource = dtNew
        ' These column names must match those in the SELECT list, or the lookup throws.
        gridView.DisplayLayout.Bands(0).Columns("PipeExtensionID").Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        gridView.DisplayLayout.Bands(0).Columns("CreatedDate").Width = 200

        lblTotalRecord.Text = dtNew.Rows.Count.ToString

    End Sub


    Private Function GetPileExtensionList(ByVal strPileNumber As String, ByVal strPileDiameter As String, ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
        Dim strSQL As String
        Dim tbNew As DataTable = New DataTable("PileInstallationRecord")

        Try
            strSQL = "SELECT pext.[PipeExtensionID], pext.[LocationID], pext.[PileNumber], pext.[LengthTrimmedForWeldPrep] as [Length Trimmed For Weld Prep], pext.[PipeNumber] as [Splice Number], pext.[Length] as [Splice Length], pext.[CreatedDate] " & _
                     " FROM [PipeExtension] as pext " & _
                     "WHERE pext.[PileNumber] LIKE @PileNumber "

            ' Diameter is not stored on PipeExtension, so piles are filtered through a subquery on
            ' PileSchedule.
            If strPileDiameter <> "" Then
                strSQL = strSQL & " AND pext.PileNumber IN (Select PileNumber from PileSchedule WHERE PileDiameter = @PileDiameter)"
            End If


            ' Only the start date is tested. Both date parameters are then added together, so the
            ' end date is used only when a start date is given.
            If startDate <> Nothing Then
                strSQL = strSQL & " AND pext.[CreatedDate] BETWEEN @StartDate AND @EndDate"
            End If

            ' Sorts by the first four characters of the pile number, then by characters nine to
            ' twelve. The characters in between do not affect the order.
            strSQL = strSQL & " ORDER BY SUBSTRING(pext.[PileNumber], 1 , 4), SUBSTRING(pext.PileNumber, 9, 4) ASC"

            ' Create data adapter
            If (Not m_daAdapter Is Nothing) Then
                ' Each search builds new command text, so the old adapter is disposed before it is
                ' replaced.
                m_daAdapter.Dispose()
            End If

            m_daAdapter = New SqlClient.SqlDataAdapter(strSQL, g_strConnectionString)

            ' Define parameters
            If startDate <> Nothing Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@StartDate", startDate)
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@EndDate", endDate)
            End If

            If strPileDiameter <> "" Then
                m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileDiameter", strPileDiameter)
            End If

            ' SqlClient binds parameters by name, so the order in which they are added does not
            ' need to match their order in the SQL.
            m_daAdapter.SelectCommand.Parameters.AddWithValue("@PileNumber", strPileNumber)

            ' Load data
            m_daAdapter.Fill(tbNew)

        Catch excError As Exception
            ' Wraps any query failure with the method name and keeps the original exception as the
            ' inner exception.
            Throw New ApplicationException("frmPileExtensionSearch.GetPileExtensionList: Error retrieving data from table ""PileInstallationRecord"": " & excError.Message, excError)
        End Try

        Return tbNew
    End Function

    Private Sub ExportToExcel(ByVal strFileName As String)
        Try
            UltraGridExcelExporter1.Export(gridView, strFileName)
            MessageBox.Show("Done")
        Catch ex1 As IOException
            ' A locked target file is recognised from the IOException message text. Each failure
            ' branch swaps in a new exporter instance before the next attempt.
            If ex1.Message.Contains("it is being used by another process.") Then
                MessageBox.Show("Unable to replace file. Please close Excel file then try again.", "Information")
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
            Else
                MsgBox(ex1.ToString())
                UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
            UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
        End Try
    End Sub

    Private Sub frmPileExtensionSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Initialize Pile Area
            Dim dtArea As DataTable = clsDBPileSchedule.GetPileAreaList
            ' Only the first column of the placeholder row is set. The search code treats index 0
            ' as no filter.
            Dim drNew As DataRow = dtArea.NewRow
            drNew(0) = "Select..."
            dtArea.Rows.InsertAt(drNew, 0)
            cboPileArea.DataSource = dtArea
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            If dtArea.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0

                'Initialize Pile Diameter and auto select first index
                Dim dtDiameter As DataTable = clsDBPileSchedule.GetPileDiameterList()
                Dim drNew2 As DataRow = dtDiameter.NewRow
                drNew2(0) = "Select..."
                dtDiameter.Rows.InsertAt(drNew2, 0)
                cboPileDiameter.DataSource = dtDiameter
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        ' The date pickers are enabled only while the date filter is ticked.
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub


    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            ' The edit must be committed and pushed into the DataTable before Update can see the
            ' changed row.
            gridView.PerformAction(UltraGridAction.ExitEditMode)
            gridView.UpdateData()
            ' Update the datasource
            Dim objCommandBuilder As System.Data.SqlClient.SqlCommandBuilder = New System.Data.SqlClient.SqlCommandBuilder(m_daAdapter)
            objCommandBuilder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            ' Writes the modified rows to the database and accepts them, so a later update does
            ' not send them again.
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure, every pending change in the table is reverted, so the grid goes back to
            ' its state after the last accepted changes.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    Private Sub gridView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        ' CreatedDate is shown day-first with a 12-hour clock, and the input mask uses the same
        ' time pattern.
        e.Layout.Bands(0).Columns("CreatedDate").Format = "dd/MM/yyyy hh:mm:ss tt"
        e.Layout.Bands(0).Columns("CreatedDate").MaskInput = "{date} hh:mm:ss tt"
    End Sub
End Class

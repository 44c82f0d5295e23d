' Builds an invoice report workbook from an Excel template, fills its "Pipe Delivery" sheet day by
' day on a background worker, shows the same figures in a grid, and saves the workbook as .xlsx
' when asked. The search click sets m_startDate, m_endDate and m_dataWorkbook, starts bgWorker and
' then blocks on a modal wait form. LoadPipeDelivery receives the worker's DoWorkEventArgs and
' sends every grid change to the UI thread through Me.Invoke. The grid header groups must exist
' before the worksheet is copied into the grid, because columns are attached to groups by
' position. Export works only after a search has built the workbook.
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports System.ComponentModel

Partial Public Class frmInvoiceReportNew
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Pipe Delivered
    Private m_lastHeaderRowIndexPipeDelivery As Integer = 9
    ''' <summary>
    ''' Data starts on the row right after the header row in Excel row 9. This value also sets how
    ''' many rows are frozen and where the grid copy begins.
    ''' </summary>
    Private m_firstDataRowIndexPipeDelivery As Integer = 10
    Private m_lastHeaderRowIndexPipeProduction As Integer = 7
    Private m_firstDataRowIndexPipeProduction As Integer = 8
    ''' <summary>
    ''' Leaf header groups, added in grid column order and built once. Entry i becomes the parent of
    ''' grid column i.
    ''' </summary>
    Private m_listGroupPipeDelivery As List(Of UltraGridGroup) = New List(Of UltraGridGroup)
    Private m_listGroupDataSheet As List(Of UltraGridGroup) = New List(Of UltraGridGroup)
    Private m_strWatingMsg As String = "Loading Data. Please wait..."
#End Region
    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only the "Export Excel" item is handled. The workbook is Nothing until a search has loaded
    ''' the template.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Export Excel"
                    If (Not m_dataWorkbook Is Nothing) Then
                        SaveExport(m_dataWorkbook)
                    Else
                        MessageBox.Show("Please perform search function first.")
                    End If

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The xlsx format and the Calibri normal font are set on the workbook before the dialog opens,
    ''' so a cancelled save still leaves those changes on m_dataWorkbook.
    ''' </summary>
    Private Sub SaveExport(ByVal dataWorkbook As Infragistics.Documents.Excel.Workbook)
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Excel files|*.xlsx" 'Only .xlsx files in the dialog
        sfd.DefaultExt = "xlsx" 'Add the .xlsx file extension automatically to the filename

        ' Show the save file dialog and if the user chooses a file name and/or path...proceed...
        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        Dim normalFontFormat As Infragistics.Documents.Excel.IWorkbookFont = dataWorkbook.Styles.NormalStyle.StyleFormat.Font
        normalFontFormat.Name = "Calibri"
        ' Font height is in twentieths of a point, so 9 * 20 = 180 gives 9 pt.
        normalFontFormat.Height = 9 * 20
        If (sfd.ShowDialog() = DialogResult.OK) Then
            Try
                Using stream As Stream = sfd.OpenFile()
                    dataWorkbook.Save(stream)
                    stream.Close()
                End Using
                MessageBox.Show("Done")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.Cursor = Cursors.WaitCursor

        ' Going through the short date string drops the time of day, so both dates start at
        ' midnight. The end date is then pushed to 23:59:59 so the range covers the whole last
        ' day. For example, 5 Mar 14:20 becomes 5 Mar 00:00:00 and then 5 Mar 23:59:59.
        m_startDate = Date.Parse(dtpStartDate.Value.ToShortDateString)
        m_endDate = Date.Parse(dtpEndDate.Value.ToShortDateString)
        m_endDate = m_endDate.AddHours(23)
        m_endDate = m_endDate.AddMinutes(59)
        m_endDate = m_endDate.AddSeconds(59)

        ' DateDiff counts day boundaries, so the same day gives 0 and an end before the start
        ' gives a negative value. For example, a start of 5 Mar and an end of 3 Mar 23:59:59 gives
        ' -2.
        Dim daysDiff As Integer = DateDiff(DateInterval.DayOfYear, m_startDate, m_endDate)
        If daysDiff < 0 Then
            MessageBox.Show("End Date need to be from the Start date to onward(s)", "Information")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        m_dataWorkbook = New Workbook
        ' The template at AppPath\Templates\InvoiceReport_Template.xlsx supplies the sheets that
        ' later code finds by name, such as "Pipe Delivery".
        m_dataWorkbook = Workbook.Load(Path.Combine(Path.Combine(AppPath, "Templates"), "InvoiceReport_Template.xlsx"))
        m_dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)

        ' The worker is started before ShowDialog, because ShowDialog blocks this handler until
        ' the wait form closes.
        m_WatingStatus = New frmWatingStatus("Loading data. Please wait...", bgWorker)
        bgWorker.RunWorkerAsync()
        m_WatingStatus.ShowDialog()

    End Sub
    Private Sub LoadPipeDelivery(ByVal e As DoWorkEventArgs)
        Dim tempDataTable As DataTable = New DataTable
        ' The grid is a UI control, so this code runs on the worker thread only through Invoke.
        ' Binding an empty table clears the previous search's rows.
        Me.Invoke(New MethodInvoker(Sub() dgPipeDelivery.DataSource = tempDataTable))

        ' Groups are created on the first search only. Later searches reuse the filled
        ' m_listGroupPipeDelivery.
        If (m_listGroupPipeDelivery.Count = 0) Then Me.Invoke(New MethodInvoker(AddressOf CreatHeaderForDGPipeDelivery))

        Dim worksheet As Worksheet = Me.m_dataWorkbook.Worksheets.Item("Pipe Delivery")

        Dim pipeSizeArray() As String = New String() {"355.6 Dia", "457.0 Dia", "610.0 Dia", "Total"}

        Dim rightCellDisplayIndexPipeDelivery As Integer

        Dim currentLocationId As Guid = New Guid(g_strCurrentLocationID)
        clsDBPipe.RemoveDuplicatePipeTransferInRecords(currentLocationId)

        ' The first table covers the whole range. The second is queried with just the end of the
        ' start day, and its figures are written only into the first data row (i = 0).
        Dim pilesDeliveredDataTable As DataTable = clsDBPipeTransaction.GetPipeDeliveryToSite(g_guidWheatStoneLocation, m_startDate, m_endDate)
        Dim pilesDeliveredDataTableDaysN As DataTable = clsDBPipeTransaction.GetPipeDeliveryToSite(g_guidWheatStoneLocation, m_startDate.AddHours(23).AddMinutes(59).AddSeconds(59))

        'Create Report Banner
        ' The banner blanks rows 0-8 of columns 0-23 (day, date and the 22 figure columns), so it
        ' goes in before the row 6 caption below is written.
        CreateReportBanner(worksheet, 23, "YARD TRACKING")
        clsGeneralMethods.SetHeaderCellValue(worksheet.Rows(m_lastHeaderRowIndexPipeDelivery).Cells(0), "Day", CellBorderLineStyle.Thin, System.Drawing.Color.FromArgb(217, 217, 217))
        clsGeneralMethods.SetHeaderCellValue(worksheet.Rows(m_lastHeaderRowIndexPipeDelivery).Cells(1), "Date", CellBorderLineStyle.Thin, System.Drawing.Color.FromArgb(217, 217, 217))

        Dim daysDiff As Integer = DateDiff(DateInterval.DayOfYear, m_startDate, m_endDate)
        ' One row per day starting at row 10. For 1–3 Mar, daysDiff is 2, so rows 10, 11 and 12
        ' are filled.
        Dim firstDataRowIndexPipeDelivery As Integer = m_firstDataRowIndexPipeDelivery 'Row Footer
        'Pipe Delivery Total and Cumulative Total
        rightCellDisplayIndexPipeDelivery = 2
        For i As Integer = 0 To daysDiff
            ' Cancellation is checked once per day. Leaving here skips both the grid load and the
            ' sheet formatting.
            If (bgWorker.CancellationPending = True) Then
                e.Cancel = True
                Exit Sub
            End If
            Dim currentRowIndex As Integer = firstDataRowIndexPipeDelivery + i
            Dim currentDate As Date = m_startDate.AddDays(i)
            Dim currentDay As String = currentDate.ToString("ddd")
            Dim currentDateStr As String = currentDate.ToString("dd-MMM-yyyy")

            rightCellDisplayIndexPipeDelivery = 2
            clsGeneralMethods.SetHeaderCellValue(worksheet.Rows(currentRowIndex).Cells(0), currentDay, CellBorderLineStyle.Thin)
            clsGeneralMethods.SetHeaderCellValue(worksheet.Rows(currentRowIndex).Cells(1), currentDateStr, CellBorderLineStyle.Thin)
            FillPileDeliveredTotalData(worksheet, currentRowIndex, rightCellDisplayIndexPipeDelivery, pilesDeliveredDataTable, currentDate)

            If (i = 0) Then FillPileDeliveredTotalData(worksheet, currentRowIndex, rightCellDisplayIndexPipeDelivery, pilesDeliveredDataTableDaysN)

            rightCellDisplayIndexPipeDelivery = 6
            FillPileDeliveredData(worksheet, currentRowIndex, rightCellDisplayIndexPipeDelivery, pilesDeliveredDataTable, currentDate)

            If (i = 0) Then
                FillPileDeliveredData(worksheet, currentRowIndex, rightCellDisplayIndexPipeDelivery, pilesDeliveredDataTableDaysN)

                ' The caption row is 9 - 3 = 6, merged across columns 2–23. It is written only in
                ' the first pass.
                Dim mergedRegion As WorksheetMergedCellsRegion = worksheet.MergedCellsRegions.Add(m_lastHeaderRowIndexPipeDelivery - 3, 2, m_lastHeaderRowIndexPipeDelivery - 3, 23)
                mergedRegion.Value = "PILES DELIVERED TO JOB SITE"
                clsGeneralMethods.SetCellRegionFormatting(mergedRegion, CellBorderLineStyle.Thin, System.Drawing.Color.FromArgb(217, 217, 217))
            End If

            rightCellDisplayIndexPipeDelivery = 24

            ' A VB For loop reads its upper bound once, so this change affects only the percentage
            ' and avoids dividing by zero. With daysDiff = 4 and i = 2, progress is 2 * 25 = 50. A
            ' single-day search reports 0.
            If (daysDiff = 0) Then daysDiff = 1
            Me.bgWorker.ReportProgress(System.Convert.ToInt32(i * (100 / daysDiff)))
        Next

        ' The grid copy runs on the UI thread. WorkSheetFormatting touches only the workbook and
        ' stays on the worker thread.
        Me.Invoke(New Action(Of Worksheet, UltraGrid)(AddressOf LoadWorkbookToGridDGPipeDelivery), worksheet, dgPipeDelivery)
        WorkSheetFormatting(worksheet)
    End Sub
    ''' <summary>
    ''' Every header chain is three levels deep. Two blank chains under "EmptyGroup" give the Day
    ''' and Date leaves. "FirstGroup" then holds TOTAL with 4 leaves and three sizes with 6 leaves
    ''' each, making 2 + 4 + 18 = 24 leaves in column order.
    ''' </summary>
    Private Sub CreatHeaderForDGPipeDelivery()
        Dim band As UltraGridBand = dgPipeDelivery.DisplayLayout.Bands(0)
        Dim parentGroup As UltraGridGroup

        Dim pipeSizeArray() As String = New String() {"355.6 Dia", "457.0 Dia", "610.0 Dia"}
        Dim pipeDeliveredArray() As String = New String() {"W Bands", "W/O Bands", "Total", "Cum Total"}
        Dim pipeProductionArray() As String = New String() {"W Bands", "Cum ", "W/O Bands", "Cum", "Total", "Cum Total"}

        dgPipeDelivery.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.GroupLayout
        dgPipeDelivery.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll

        parentGroup = band.Groups.Add("EmptyGroup", "")

        For indexSize As Integer = 0 To 1
            Dim group As UltraGridGroup = CreatGroup(band, "", parentGroup)
            m_listGroupPipeDelivery.Add(CreatGroup(band, "", group))
        Next

        parentGroup = band.Groups.Add("FirstGroup", "PILES DELIVERED TO JOB SITE")

        ' create the groups
        For Each strSize As String In New String() {"TOTAL", "355.6 Dia", "457.0 Dia", "610.0 Dia"}
            Dim mainGroup As UltraGridGroup = CreatGroup(band, strSize, parentGroup)

            If (strSize = "TOTAL") Then
                For Each strCol As String In pipeDeliveredArray
                    m_listGroupPipeDelivery.Add(CreatGroup(band, strCol, mainGroup))
                Next
            Else
                For Each strCol As String In pipeProductionArray
                    m_listGroupPipeDelivery.Add(CreatGroup(band, strCol, mainGroup))
                Next
            End If
        Next

        band.Override.HeaderAppearance.TextHAlign = HAlign.Center
        band.Override.HeaderAppearance.TextVAlign = VAlign.Top

        band.Override.HeaderAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(155, Byte), Integer))

        dgPipeDelivery.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
    End Sub

    ''' <summary>
    ''' Copies every worksheet row from the first data row to the end into a DataTable and binds it
    ''' to the grid. The number of columns comes from the cells of the first data row, and each
    ''' value is placed by its ColumnIndex. Empty column names get default DataTable names, so
    ''' header captions are set separately.
    ''' </summary>
    Private Sub LoadWorkbookToGridDGPipeDelivery(ByVal ws As Worksheet, ByVal gridView As UltraGrid)
        Dim dt As DataTable = New DataTable
        Dim numCol As Integer = 0
        ' Nothing is bound unless the sheet has rows beyond the header row.
        If (ws.Rows.Count > Me.m_lastHeaderRowIndexPipeDelivery) Then
            'Create column DGWhatStone
            For Each c As WorksheetCell In ws.Rows(m_firstDataRowIndexPipeDelivery).Cells
                dt.Columns.Add("")
                numCol = numCol + 1
            Next
            'Add DGWhatStone data
            For i As Integer = m_firstDataRowIndexPipeDelivery To (ws.Rows.Count - 1)
                Dim row As WorksheetRow = ws.Rows(i)
                Dim objs(numCol - 1) As Object
                For Each c As WorksheetCell In row.Cells
                    objs(c.ColumnIndex) = c.Value
                Next
                dt.Rows.Add(objs)
            Next

            gridView.DataSource = dt
            ' Captions are copied from header row 9. Columns past the last leaf group are left
            ' without a parent group.
            Dim row0 As WorksheetRow = ws.Rows(m_lastHeaderRowIndexPipeDelivery)

            Dim weekGroupIndex As Integer = 0
            For i As Integer = 0 To gridView.Rows(0).Cells.Count - 1
                gridView.DisplayLayout.Bands(0).Columns(i).Header.Caption = row0.Cells(i).Value.ToString()

                If i < Me.m_listGroupPipeDelivery.Count Then
                    gridView.DisplayLayout.Bands(0).Columns(i).RowLayoutColumnInfo.ParentGroup = Me.m_listGroupPipeDelivery(i)
                End If
            Next
            gridView.DisplayLayout.Bands(0).Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            gridView.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        End If
    End Sub
    Private Sub WorkSheetFormatting(ByVal worksheet As Worksheet)
        worksheet.DisplayOptions.PanesAreFrozen = True
        ' Freezes the banner and header rows (0–9) and the Day and Date columns while scrolling in
        ' Excel.
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = Me.m_firstDataRowIndexPipeDelivery
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenColumns = 2

        worksheet.DefaultColumnWidth = 2000
        worksheet.Columns(0).Width = 2000
        worksheet.Columns(1).Width = 4000

        ' Row 5, just above the merged caption on row 6, is given its own height.
        worksheet.Rows(5).Height = 60
    End Sub
End Class

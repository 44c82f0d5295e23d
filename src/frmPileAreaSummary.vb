' Lets the user filter pile installation records by pile area, pile diameter and an optional date
' range, shows the matching rows in an Infragistics grid, and exports that grid to an .xlsx
' workbook. On load, both combo boxes get a "Select..." placeholder at index 0, which the search
' handler reads as "no filter". The search handler builds the filter values and binds the returned
' DataTable to the grid. The export reads that same DataTable back from gridView.DataSource, so a
' search has to run first. Export writes a seven-row banner, the data rows, a footer strip and
' column formatting, then asks for a file path and saves.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Documents.Excel
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports System.EventArgs


Public Class frmPileAreaSummary
    Dim formParent As Form = Nothing
    Dim frm As Form
    Dim m_strPileNumber As String = ""
    Private m_daAdapter As SqlDataAdapter

    '----------------------------------------------------------------------------
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        ' Stores the caller's form once the designer controls exist.
        formParent = frm
    End Sub

    '----------------------------------------------------------------------------
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Only the item keyed "Export Excel" is handled; a click on any other explorer bar
            ' item falls through and does nothing.
            Select Case e.Item.Key
                Case "Export Excel"
                    ' Export reads its rows from the grid's bound DataTable, so an empty grid,
                    ' either before any search or after a search with no matches, gets a message
                    ' instead of an empty workbook.
                    If gridView.Rows.Count > 0 Then
                        ExportToExcel()
                        Exit Select
                    Else
                        clsGeneralMethods.ShowMsg("There is no record on the grid!")
                        Exit Select
                    End If
            End Select
        Catch ex As Exception
            ' Errors raised while the workbook is built, such as a failed DataTable cast or a
            ' missing column, surface here as a plain message box.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    '----------------------------------------------------------------------------
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        m_strPileNumber = ""

        Dim dt As DataTable
        Dim dDateFrom As Date
        Dim dDateTo As Date
        ' Starts as a lone "%" wildcard, so with no area chosen the pattern matches every pile
        ' number; choosing area A1, for example, turns it into "%A1%".
        Dim strPileNumber As String = "%"
        Dim strPileDiameter As String = ""

        dDateTo = dDateTo.AddHours(23)
        dDateTo = dDateTo.AddMinutes(59)
        dDateTo = dDateTo.AddSeconds(59)
        ' Index 0 is the "Select..." placeholder inserted on load, so only a real area selection
        ' narrows the pattern.
        If cboPileArea.SelectedIndex > 0 Then
            strPileNumber = strPileNumber & cboPileArea.Text & "%"
        End If

        If chkDate.Checked = True Then
            ' Passing the value through ToShortDateString drops the picker's time of day, which
            ' leaves midnight at the start of the chosen day.
            dDateFrom = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
            dDateTo = DateTime.Parse(dtpEndDate.Value.ToShortDateString)
            ' Moving the end to 23:59:59 makes the range cover the whole end day; a picker showing
            ' 10:30 becomes 23:59:59 on that same day, so records later that day are not cut off.
            dDateTo = dDateTo.AddHours(23)
            dDateTo = dDateTo.AddMinutes(59)
            dDateTo = dDateTo.AddSeconds(59)
        Else
            ' With the box unchecked, both bounds become Nothing, which for a Date is its default
            ' minimum value; what that means to the query is decided inside
            ' GetPileAreaSummaryReport.
            dDateFrom = Nothing
            dDateTo = Nothing
        End If

        ' Same placeholder rule as the area: an empty string is passed when no diameter is picked.
        If cboPileDiameter.SelectedIndex > 0 Then
            strPileDiameter = cboPileDiameter.Text
        End If

        ' The returned table becomes the grid's data source, which ExportToExcel later casts back
        ' to a DataTable, and its row count fills the total label.
        dt = clsDBPileInstallationRecord.GetPileAreaSummaryReport(strPileNumber, strPileDiameter, dDateFrom, dDateTo)
        gridView.DataSource = dt
        lblTotalRecord.Text = dt.Rows.Count.ToString
    End Sub

    '----------------------------------------------------------------------------
    Private Sub frmPileAreaSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Each list gets a placeholder row at position 0, so the search handler can treat
            ' SelectedIndex 0 as no filter.
            Dim dt As DataTable = clsDBPileSchedule.GetPileAreaList()
            Dim drNew As DataRow

            'Add a "Select..." record
            drNew = dt.NewRow()
            ' The placeholder text goes into column 0, so that column needs to be PileArea for the
            ' text to show in the combo.
            drNew(0) = "Select..."
            dt.Rows.InsertAt(drNew, 0)

            cboPileArea.DataSource = dt
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            ' After the placeholder insert the table has at least one row, so this branch runs
            ' whenever GetPileAreaList returns a table.
            If dt.Rows.Count > 0 Then
                cboPileArea.SelectedIndex = 0
                ' Get Pile Diameter
                Dim dtDia As DataTable
                Dim drNewDia As DataRow
                dtDia = clsDBPileSchedule.GetPileDiameterList()

                'Add a "Select..." record
                drNewDia = dtDia.NewRow()
                ' As above, column 0 is expected to be PileDiameter so the placeholder is
                ' displayed.
                drNewDia(0) = "Select..."
                dtDia.Rows.InsertAt(drNewDia, 0)

                cboPileDiameter.DataSource = dtDia
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' If either list query fails, the combos are left partly or wholly unbound and only
            ' this message appears.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    Private Sub chkStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        ' Both pickers follow the one checkbox, matching the search handler, which reads them only
        ' when it is checked.
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    '----------------------------------------------------------------------------
    Private Sub ExportToExcel()
        'Create the workbook and worksheet
        Dim dataWorkbook As New Infragistics.Documents.Excel.Workbook
        Dim sheetOne As Infragistics.Documents.Excel.Worksheet
        Dim row As Infragistics.Documents.Excel.WorksheetRow

        Dim dt As DataTable
        ' The cast requires the grid to be bound to a DataTable, as btnSearch_Click does; any
        ' other source throws here, and the ItemClick handler reports it.
        dt = CType(gridView.DataSource, Global.System.Data.DataTable)

        sheetOne = dataWorkbook.Worksheets.Add("Data Sheet")

        'Set the Report Banner
        CreateReportBanner(sheetOne, dt)

        ' Data starts at row 7 because CreateReportBanner fills rows 0 to 5 with the banner and
        ' row 6 with the column captions.
        Dim intRowIndex As Integer = 7

        'Populate the worksheet with the data
        For Each currentDataRow As Global.System.Data.DataRow In dt.Rows
            'Export the row values
            Dim intColumnIndex As Integer = 0
            row = sheetOne.Rows(intRowIndex)

            ' Columns are copied in order, so worksheet column n holds DataTable column n, under
            ' the caption written to row 6 for that column.
            For intExportColumnIndex As Integer = 0 To dt.Columns.Count - 1
                clsGeneralMethods.SetCellFormatting(row.Cells(intExportColumnIndex), CellBorderLineStyle.Thin)
                clsGeneralMethods.SetCellValue(row.Cells(intExportColumnIndex), currentDataRow(intExportColumnIndex), CellBorderLineStyle.Thin)
            Next

            ' Advances the target row by one; the Math.Max result itself is discarded.
            Math.Max(System.Threading.Interlocked.Increment(intRowIndex), intRowIndex - 1)
        Next

        'Add table bottom line
        Dim intLastRowIndex As Integer
        ' Data occupies rows 7 to Count + 6, so Count + 8 leaves one blank row before the footer:
        ' with 3 data rows they sit in rows 7 to 9, row 10 stays empty and the footer goes in row
        ' 11.
        intLastRowIndex = dt.Rows.Count + 8

        ' The footer strip covers cells 0 to 14 whatever the table's width. Inner left and right
        ' borders are cleared, so only cell 0 keeps its left border and only cell 14 its right,
        ' and the fifteen cells read as one band.
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(0), "Ref:", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(0).CellFormat.Alignment = HorizontalCellAlignment.Left
        sheetOne.Rows(intLastRowIndex).Cells(0).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(1), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(1).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(1).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        '
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(2), "KW-1000-QF-155", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(2).CellFormat.Alignment = HorizontalCellAlignment.Right
        sheetOne.Rows(intLastRowIndex).Cells(2).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(3), "Revision", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(3).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(3).CellFormat.Alignment = HorizontalCellAlignment.Left
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(4), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(4).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(4).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(5), "0", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(5).CellFormat.Alignment = HorizontalCellAlignment.Right
        sheetOne.Rows(intLastRowIndex).Cells(5).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(5).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(6), "Revised", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(6).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(6).CellFormat.Alignment = HorizontalCellAlignment.Left
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(7), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(7).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(7).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(8), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(8).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(8).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(9), "17-Jun-2013", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(9).CellFormat.Alignment = HorizontalCellAlignment.Right
        sheetOne.Rows(intLastRowIndex).Cells(9).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(9).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        '
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(10), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(10).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(10).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(11), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(11).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(11).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(12), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(12).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(12).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(13), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(13).CellFormat.LeftBorderStyle = CellBorderLineStyle.None
        sheetOne.Rows(intLastRowIndex).Cells(13).CellFormat.RightBorderStyle = CellBorderLineStyle.None
        clsGeneralMethods.SetCellValue(sheetOne.Rows(intLastRowIndex).Cells(14), "", CellBorderLineStyle.Thin)
        sheetOne.Rows(intLastRowIndex).Cells(14).CellFormat.Alignment = HorizontalCellAlignment.Right
        sheetOne.Rows(intLastRowIndex).Cells(14).CellFormat.LeftBorderStyle = CellBorderLineStyle.None

        'Set the Format of the Report
        SetColumnFormatting(sheetOne)

        'Save the Excel file
        SaveExport(dataWorkbook)

    End Sub

    '----------------------------------------------------------------------------
    Private Sub CreateReportBanner(ByRef sheetOne As Worksheet, ByVal dt As DataTable)
        ' Rows 0 to 5 become the banner and row 6 the column header row. The title regions start
        ' at column 5 and run to the last column, so the table needs at least six columns.
        Dim iCol As Integer = 0
        iCol = 0
        Dim intLastColumnIndex As Integer = dt.Columns.Count - 1

        For intColumnIndex As Integer = 0 To intLastColumnIndex
            ' Empty header cells are written first, so the whole banner block across the table's
            ' width gets the header styling before regions are merged over it.
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(0).Cells(intColumnIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(1).Cells(intColumnIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(2).Cells(intColumnIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(3).Cells(intColumnIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(4).Cells(intColumnIndex), "")
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(5).Cells(intColumnIndex), "")
            ' Row 6 carries each column's caption in upper case on the same dark fill as the
            ' banner titles; ExportToExcel writes the data directly beneath it.
            clsGeneralMethods.SetHeaderCellValue(sheetOne.Rows(6).Cells(intColumnIndex), dt.Columns(intColumnIndex).Caption.ToUpper, Infragistics.Documents.Excel.CellBorderLineStyle.Thin)
            sheetOne.Rows(6).Cells(intColumnIndex).CellFormat.Fill = Infragistics.Documents.Excel.CellFill.CreateSolidFill(System.Drawing.Color.FromArgb(0, 32, 96))
            sheetOne.Rows(6).Cells(intColumnIndex).CellFormat.Font.ColorInfo = New WorkbookColorInfo(Color.White)
            sheetOne.Rows(6).Cells(intColumnIndex).CellFormat.Font.Height = 180
            sheetOne.Rows(6).Cells(intColumnIndex).CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        Next

        ' MergedCellsRegions.Add takes first row, first column, last row, last column, so the
        ' first title spans rows 0 to 1 from column 5 to the last column; with 15 columns, that is
        ' columns 5 to 14.
        Dim cellRegion As WorksheetMergedCellsRegion

        'Set the Banner
        cellRegion = sheetOne.MergedCellsRegions.Add(0, 5, 1, intLastColumnIndex)
        cellRegion.CellFormat.Fill = Infragistics.Documents.Excel.CellFill.CreateSolidFill(System.Drawing.Color.FromArgb(0, 32, 96))
        cellRegion.CellFormat.Font.ColorInfo = New WorkbookColorInfo(Color.White)
        cellRegion.CellFormat.Font.Height = 320
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.Value = "SUPPLY & INSTALL STEEL PILING"
        cellRegion.CellFormat.VerticalAlignment = Infragistics.Documents.Excel.VerticalCellAlignment.Center
        cellRegion.CellFormat.Alignment = Infragistics.Documents.Excel.HorizontalCellAlignment.Center

        ' The second title fills rows 2 to 4 over the same columns, so the two titles stack into
        ' one block to the right of the label area in columns 0 to 4.
        cellRegion = sheetOne.MergedCellsRegions.Add(2, 5, 4, intLastColumnIndex)
        cellRegion.CellFormat.Fill = Infragistics.Documents.Excel.CellFill.CreateSolidFill(System.Drawing.Color.FromArgb(0, 32, 96))
        cellRegion.CellFormat.Font.ColorInfo = New WorkbookColorInfo(Color.White)
        cellRegion.CellFormat.Font.Height = 320
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.Value = "PILE AREA SUMMARY"
        cellRegion.CellFormat.VerticalAlignment = Infragistics.Documents.Excel.VerticalCellAlignment.Center
        cellRegion.CellFormat.Alignment = Infragistics.Documents.Excel.HorizontalCellAlignment.Center

        ' Columns 0 and 1 of rows 0 and 1 merge into an empty bordered box above the labels that
        ' sit in those two columns on rows 2 to 4.
        cellRegion = sheetOne.MergedCellsRegions.Add(0, 0, 1, 1)
        cellRegion.Value = ""
        clsGeneralMethods.SetCellRegionFormatting(cellRegion, CellBorderLineStyle.Thin)

        'Location
        cellRegion = sheetOne.MergedCellsRegions.Add(0, 2, 0, 4)
        cellRegion.Value = "Port Example, Coastal Region"
        clsGeneralMethods.SetCellRegionFormatting(cellRegion, CellBorderLineStyle.Thin)

        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        ' Clearing this bottom border lets the region join the row 1 region below it, which sets
        ' no borders of its own.
        cellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.None

        cellRegion = sheetOne.MergedCellsRegions.Add(1, 2, 1, 4)
        cellRegion.Value = "Harbour Gas Facility"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right

        cellRegion = sheetOne.MergedCellsRegions.Add(2, 0, 2, 1)
        cellRegion.Value = "Owner"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        ' Label regions draw only outer borders: Owner takes the top, Subcontractor the bottom,
        ' and all three take left and right, so the labels form one framed column.
        cellRegion.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        cellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        cellRegion = sheetOne.MergedCellsRegions.Add(2, 2, 2, 4)
        cellRegion.Value = "Contoso Energy Inc"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right

        cellRegion = sheetOne.MergedCellsRegions.Add(3, 0, 3, 1)
        cellRegion.Value = "Contractor"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        cellRegion = sheetOne.MergedCellsRegions.Add(3, 2, 3, 4)
        cellRegion.Value = "Fabrikam Construction Inc"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right

        cellRegion = sheetOne.MergedCellsRegions.Add(4, 0, 4, 1)
        cellRegion.Value = "Subcontractor"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        cellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        cellRegion = sheetOne.MergedCellsRegions.Add(4, 2, 4, 4)
        cellRegion.Value = "Northwind Foundations Inc"
        cellRegion.CellFormat.Font.Height = 220
        cellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        cellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin

    End Sub

    '----------------------------------------------------------------------------
    Private Sub SetColumnFormatting(ByVal worksheet As Infragistics.Documents.Excel.Worksheet)
        'Make the header rows and the first two columns frozen so that they stay on the screen
        worksheet.DisplayOptions.PanesAreFrozen = True
        ' Seven frozen rows match banner rows 0 to 5 plus caption row 6, so the headers stay in
        ' view while the data scrolls.
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = 7
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenColumns = 2

        'Set the column widths
        worksheet.DefaultColumnWidth = 4000
        ' Only columns 0, 2, 4 and 8 differ from the default; every other column, including footer
        ' cells beyond the data width, uses DefaultColumnWidth.
        worksheet.Columns(0).Width = 2400
        worksheet.Columns(2).Width = 5000
        worksheet.Columns(4).Width = 5000
        worksheet.Columns(8).Width = 5600
        ' The taller caption row gives room for the upper-case column headers.
        worksheet.Rows(6).Height = 800
    End Sub

    '----------------------------------------------------------------------------
    Private Sub SaveExport(ByVal dataWorkbook As Infragistics.Documents.Excel.Workbook)

        ' Initialize a SaveFileDialog to allow the user to choose where to save
        ' the Excel file on disk
        Dim saveDialog As SaveFileDialog = New SaveFileDialog()
        ' The .xlsx filter and extension go with the Excel2007 format set just below; change them
        ' together.
        saveDialog.Filter = "Excel files|*.xlsx"
        saveDialog.DefaultExt = "xlsx"

        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        ' The normal style font is the base for every cell that sets no font of its own, and it is
        ' set before the workbook is saved.
        With dataWorkbook.Styles.NormalStyle.StyleFormat.Font
            .Name = "Calibri"
            .Height = 180
        End With

        ' Show the Dialog.
        ' If the user clicks OK, get the Excel file stream and save the file
        If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' OpenFile creates or overwrites the chosen file; Using disposes the stream even
                ' if Save throws, while the explicit Close just ends it earlier.
                Using fileStream As Global.System.IO.Stream = saveDialog.OpenFile
                    dataWorkbook.Save(fileStream)
                    fileStream.Close()
                End Using

                ' Cancelling the dialog skips this block, so no file is written and no message is
                ' shown.
                MessageBox.Show("Done")

            Catch ex As Exception
                ' Save errors, such as a file held open elsewhere, are reported here and do not
                ' reach the ItemClick handler.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    '----------------------------------------------------------------------------
    Private Sub gridView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridView.InitializeLayout
        Dim i As Integer

        ' Columns 9 to 14 of band 0 are made multiline, so the bound table needs at least 15
        ' columns or Columns.Item throws.
        For i = 9 To 14
            'Enable MultiLine for Comment Column
            'Autofit the Rows to display the Comments at AutoHeight
            e.Layout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
            ' RowSizing AutoFree is set on each pass, with the same effect as setting it once;
            ' together with multiline cells it lets rows grow to fit long text.
            gridView.DisplayLayout.Bands(0).Columns.Item(i).CellMultiLine = Infragistics.Win.DefaultableBoolean.[True]
        Next

        ' A column keyed "Installation Date" has to exist in the bound table; its Date style makes
        ' the grid show it with a date editor.
        gridView.DisplayLayout.Bands(0).Columns.Item("Installation Date").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Date
    End Sub
End Class

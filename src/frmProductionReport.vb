' Shows pile production records in an Infragistics grid and exports them to a formatted Excel
' workbook. A search builds filter values from the area and diameter combos and the optional date
' range, fetches m_dtReport through clsDBPileInstallationRecord, binds it to the grid and groups
' the column headers. dgView_InitializeLayout then attaches calculated-column formulas to the
' grid. Exporting reads the same m_dtReport, so a search must run first: ExportToExcel writes a
' banner and group header rows, writes data from row index 8 with Excel formulas in the calculated
' columns, and SaveExport asks for a file. Grid header groups and worksheet group regions use the
' same column ranges, so a change to the column order must update both.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid

Public Class frmProductionReport

    Dim formParent As Form = Nothing
    Dim frm As Form

    Dim m_strPileNumber As String = ""
    Dim m_daAdapter As SqlDataAdapter

    Dim m_dataWorkbook As Workbook

    ''' <summary>
    ''' Result of the last search, bound to the grid and read by the export. It stays Nothing until
    ''' a search succeeds, and the export handler checks for that.
    ''' </summary>
    Dim m_dtReport As DataTable

    Dim m_nullableBoolColumns As List(Of String) = New List(Of String)()

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.formParent = frm

    End Sub

    ''' <summary>
    ''' Dispatches on the explorer bar item key; any key other than "Close" or "Export Excel" does
    ''' nothing. Export is refused with a message when no search has run or the search returned zero
    ''' rows, so ExportToExcel always receives at least one row.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Close"
                    Me.Close()
                Case "Export Excel"
                    Try
                        ' The wait cursor is restored in Finally, so an exception from
                        ' ExportToExcel or from the save dialog still brings back the normal
                        ' cursor.
                        Me.Cursor = Cursors.WaitCursor
                        If Not m_dtReport Is Nothing Then
                            If m_dtReport.Rows.Count > 0 Then
                                ExportToExcel(m_dtReport)
                            Else
                                MessageBox.Show("There is no record on the grid.")
                            End If
                        Else
                            MessageBox.Show("There is no record on the grid.")
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formats banner and caption cells: top-aligned, centred, wrapped and not shrunk, so long
    ''' captions in row 7 grow downward instead of shrinking.
    ''' </summary>
    Private Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object)
        'Assign the cell value
        cell.Value = value

        'Set cell formatting
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center

        'set wrap text to true
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub

    ''' <summary>
    ''' Writes one data value. Any value that is not DBNull is converted to text and tried as a
    ''' Decimal. A numeric value is stored as a number with three decimals, so "12.5" becomes 12.5
    ''' and shows as 12.500. Text that does not parse is stored unchanged. Every data cell then gets
    ''' shrink-to-fit, bottom alignment, centring and thin borders.
    ''' </summary>
    Private Sub SetCellValue(ByVal cell As WorksheetCell, ByVal value As Object)
        Dim dblValue As Double

        ' DBNull skips the parse and is assigned as is.
        If value IsNot System.DBNull.Value Then
            If Decimal.TryParse(CType(value, String), dblValue) Then
                'Assign the cell value if double value detected
                cell.Value = dblValue
                cell.CellFormat.FormatString = "0.000"
            Else
                cell.Value = value
            End If
        Else
            'Assign the cell value
            cell.Value = value
        End If

        'Set cell formatting
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.True
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Bottom
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center


        ' These thin borders replace the dotted borders that SetCellFormatting put on the same
        ' cell, because ExportToExcel calls SetCellFormatting first and SetCellValue second.
        cell.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        cell.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin
    End Sub

    ''' <summary>
    ''' Centres a single cell and applies one border style to all four sides. ExportToExcel calls it
    ''' with Dotted on each written data cell before the value or formula goes in.
    ''' </summary>
    Private Sub SetCellFormatting(ByVal cell As WorksheetCell, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
    End Sub

    ''' <summary>
    ''' Gives a merged region the same formatting as SetCellFormatting and turns wrapping on, so
    ''' group titles can run onto several lines.
    ''' </summary>
    Private Sub SetCellRegionFormatting(ByVal cell As WorksheetMergedCellsRegion, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub

    ''' <summary>
    ''' Freezes the banner and caption rows plus the leading columns, and sets fixed widths. Indexes
    ''' are zero-based, so Columns(11) is the twelfth column, L.
    ''' </summary>
    Private Sub SetColumnFormatting(ByVal worksheet As Worksheet)
        worksheet.DisplayOptions.PanesAreFrozen = True

        'Freeze Columns and Rows
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = 8
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenColumns = 5

        ' Widths are in Excel's units of 1/256 of a character; any column not listed keeps the
        ' 4000 default.
        worksheet.DefaultColumnWidth = 4000
        worksheet.Columns(0).Width = 2000
        worksheet.Columns(1).Width = 5000
        worksheet.Columns(2).Width = 2000
        worksheet.Columns(4).Width = 3000
        worksheet.Columns(5).Width = 5000
        worksheet.Columns(11).Width = 7000
        worksheet.Columns(12).Width = 7000
        worksheet.Columns(14).Width = 5000
        ' Row 7 holds the wrapped column captions; a height of 800 twips is 40 points.
        worksheet.Rows(7).Height = 800
    End Sub

    ''' <summary>
    ''' Sets the workbook to the xlsx format with a 9-point Calibri Normal style, then asks for a
    ''' path. Cancelling the dialog writes nothing. The stream is closed after a successful save,
    ''' and also in the catch when it was opened, so a failed save does not leave the file open.
    ''' </summary>
    Private Sub SaveExport(ByVal dataWorkbook As Workbook)
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Excel files|*.xlsx"
        sfd.DefaultExt = "xlsx"
        Dim excelFileStream As System.IO.Stream = Nothing

        ' Excel2007 is the xlsx format, which matches the dialog's filter and default extension.
        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)

        'Set default style for workbook         
        Dim font As IWorkbookFont = dataWorkbook.Styles.NormalStyle.StyleFormat.Font
        font.Name = "Calibri"
        ' Font height is in twentieths of a point, so 9 * 20 = 180 gives a 9-point font.
        font.Height = 9 * 20

        If (sfd.ShowDialog() = DialogResult.OK) Then
            Try
                excelFileStream = sfd.OpenFile()
                dataWorkbook.Save(excelFileStream)
                excelFileStream.Close()
                MessageBox.Show("Done")
            Catch ex As Exception
                If excelFileStream IsNot Nothing Then excelFileStream.Close()
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the sheet in a fixed order. The banner and captions come first, so row 7 holds the
    ''' headers that the lookups below search. Group titles go on row 6, then each DataTable row
    ''' becomes a worksheet row from index 8. Worksheet column N is DataTable column N, because the
    ''' captions are written at the same index. A cell whose index matches a calculated column gets
    ''' an Excel formula that refers to cells on the same row instead of the data value.
    ''' </summary>
    Private Sub ExportToExcel(ByVal dtData As DataTable)


        'Create the workbook
        m_dataWorkbook = New Workbook()

        'Create the worksheet
        Dim sheetOne As Worksheet
        sheetOne = m_dataWorkbook.Worksheets.Add("Data Sheet")


        'Add the banner (merged cells with a background color and font color)
        Call CreateReportBanner(sheetOne, dtData)

        Dim region As WorksheetMergedCellsRegion

        ' Region arguments are first row, first column, last row and last column, all zero-based.
        region = sheetOne.MergedCellsRegions.Add(5, 5, 5, 42)
        region.Value = ""
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        ' Row 6 group titles use the same column ranges as the MergeHeader4Grid calls in
        ' btnSearch_Click. For example, 5–22 here matches origin 5 with span 18 there.
        region = sheetOne.MergedCellsRegions.Add(6, 5, 6, 22)
        region.Value = "PILE DRIVING - AS BUILT"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 23, 6, 35)
        region.Value = "1ST RE-DRIVE"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 36, 6, 48)
        region.Value = "2ND RE-DRIVE"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 49, 6, 52)
        region.Value = "PREDRILL"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 53, 6, 65)
        region.Value = "PILES TRIMMED"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 66, 6, 69)
        region.Value = "1ST PILE EXTENSION"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 70, 6, 72)
        region.Value = "1ST PILE WELDING"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 73, 6, 76)
        region.Value = "2ND PILE EXTENSION"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)


        region = sheetOne.MergedCellsRegions.Add(6, 77, 6, 79)
        region.Value = "2ND PILE WELDING"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 80, 6, 83)
        region.Value = "Pile Drilled out"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        region = sheetOne.MergedCellsRegions.Add(6, 84, 6, 99)
        region.Value = "PILE DETAILS"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)


        ' Indexes 0–7 hold the banner and captions, so data starts at index 8, which Excel shows
        ' as row 9.
        Dim currRowIndex As Integer = 8
        For Each currRow As DataRow In dtData.Rows
            Dim rowData As WorksheetRow = sheetOne.Rows(currRowIndex)

            Dim columnCntr As Integer = 0

            Dim formulaItemDrivenLength As String
            Dim formulaItemPitchL As String
            Dim formulaItemPlatformRL As String
            Dim formulaItemTipElevation As String
            Dim formulaItemDrivingCoatingElevationBottom As String
            Dim formulaItemDrivingCoatingIssueBottom As String
            Dim formulaItemPlugRL As String
            Dim formulaItemDepthOfPlug As String
            Dim formulaItemRequiredTopOfSoilPlug As String
            Dim formulaItemRequiredDrillOutM As String

            'Retrieve formulaItemDrivenLength
            Dim formulaColumnIndexDrivenLength As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Driven Length")
            formulaItemDrivenLength = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexDrivenLength).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaItemPitchL
            Dim formulaColumnIndexPitchL As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Pitch L")
            formulaItemPitchL = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexPitchL).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaItemPlatformRL for 'Tip Elevation'
            Dim formulaColumnIndexPlatformRL As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Platform RL")
            formulaItemPlatformRL = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexPlatformRL).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaColumnIndexTipElevation
            Dim formulaColumnIndexTipElevation As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Tip Elevation")
            formulaItemTipElevation = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexTipElevation).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaColumnIndexDrivingCoatingElevationBottom
            Dim formulaColumnIndexDrivingCoatingElevationBottom As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Coating Elevation -  Bottom")
            formulaItemDrivingCoatingElevationBottom = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexDrivingCoatingElevationBottom).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaColumnIndexDrivingCoatingIssueBottom
            Dim formulaColumnIndexDrivingCoatingIssueBottom As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Coating issue Bottom")
            formulaItemDrivingCoatingIssueBottom = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexDrivingCoatingIssueBottom).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaColumnIndexMinimumBaseOfCoatingLevel
            Dim formulaColumnIndexMinimumBaseOfCoatingLevel As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Minimum Base of Coating Level (m above Site Datum)")
            Dim formulaItemMinimumBaseOfCoatingLevel As String = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexMinimumBaseOfCoatingLevel).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaColumnIndexDrivingCoatingElevationTop
            Dim formulaColumnIndexDrivingCoatingElevationTop As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Coating Elevation - Top")
            Dim formulaItemDrivingCoatingElevationTop As String = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexDrivingCoatingElevationTop).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaColumnIndexThicknessCoating for 'Coating Issue Top'
            Dim formulaColumnIndexThicknessCoating As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Coating Issue Top")
            Dim formulaItemThicknessCoating As String = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexThicknessCoating).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaColumnPileCutOffLevel
            Dim formulaColumnPileCutOffLevel As String = sheetOne.Rows(currRowIndex).Cells(clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Pile cut off level (m above Site Datum)")).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaItemLevelAtUnderSideOfPileCap
            Dim formulaColumnIndexLevelAtUnderSideOfPileCap As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Level at Underside of Pile Cap (m above Site Datum)")
            Dim formulaItemLevelAtUnderSideOfPileCap As String = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexLevelAtUnderSideOfPileCap).ToString(CellReferenceMode.A1, False)


            'Retrieve formulaItemPlugRL
            Dim formulaColumnIndexPlugRL As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Plug RL")
            formulaItemPlugRL = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexPlugRL).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaItemDepthOfPlug
            Dim formulaColumnIndexDepthOfPlug As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Depth of Plug")
            formulaItemDepthOfPlug = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexDepthOfPlug).ToString(CellReferenceMode.A1, False)

            'Retrieve formulaItemRequiredDrillOutM
            Dim formulaColumnIndexRequiredDrillOut As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Required Drill  Out (m)")
            formulaItemRequiredDrillOutM = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexRequiredDrillOut).ToString(CellReferenceMode.A1, False)

            Dim formulaColumnIndexRequiredTopOfSoilPlug As Integer = clsGeneralMethods.GetExcelCellIndex(sheetOne.Rows(7), "Required Top of Soil Plug")
            formulaItemRequiredTopOfSoilPlug = sheetOne.Rows(currRowIndex).Cells(formulaColumnIndexRequiredTopOfSoilPlug).ToString(CellReferenceMode.A1, False)

            'Loop thru each data column of Excel Worksheet Row
            For columnCntr = 0 To dtData.Columns.Count() - 9 'Do not over write the formula columns which containes no data source

                'set formatting of the cells
                SetCellFormatting(rowData.Cells(columnCntr), CellBorderLineStyle.Dotted)

                ' Select Case runs only the first Case whose value equals columnCntr. Each
                ' calculated column therefore gets its formula, and every other column gets its
                ' data value.
                Select Case columnCntr

                    Case formulaColumnIndexTipElevation 'Tip Elevation
                        ' Tip Elevation is Platform RL minus Driven Length when Driven Length is
                        ' above zero, and an empty string otherwise. Platform RL 5 with Driven
                        ' Length 30 gives -25.000.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemDrivenLength & ">0," & formulaItemPlatformRL & "-" & formulaItemDrivenLength & ",""""" & ")")
                        rowData.Cells(columnCntr).CellFormat.FormatString = "0.000"

                    Case formulaColumnIndexDrivingCoatingElevationBottom 'Coating Elevation - Bottom 
                        ' Coating Elevation - Bottom is Tip Elevation + 6 whenever the tip cell is
                        ' not empty; a tip of -25 gives -19.000.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemTipElevation & "<>""""," & formulaItemTipElevation & "+6,""""" & ")")
                        rowData.Cells(columnCntr).CellFormat.FormatString = "0.000"

                    Case formulaColumnIndexDrivingCoatingIssueBottom 'Coating Issue Bottom
                        ' Shows "Yes" when the coating bottom is above the Minimum Base of Coating
                        ' Level on the same row, and "No" otherwise. It stays empty while the
                        ' coating bottom is empty.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemDrivingCoatingElevationBottom & "<>""""," _
                                                                & "IF(" & formulaItemDrivingCoatingElevationBottom & ">" & formulaItemMinimumBaseOfCoatingLevel _
                                                                & ",""Yes"", ""No"")" _
                                                                & ",""""" _
                                                             & ")")

                    Case formulaColumnIndexDrivingCoatingElevationTop 'Coating Elevation - Top
                        ' Coating Elevation - Top is Tip Elevation + 17.44; a tip of -25 gives
                        ' -7.560.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemTipElevation & "<>""""," & formulaItemTipElevation & "+17.44,""""" & ")")
                        rowData.Cells(columnCntr).CellFormat.FormatString = "0.000"
                    Case formulaColumnIndexThicknessCoating 'Coating Issue Top


                        ' Coating Issue Top reads "No" when Pitch L − 0.5 + Tip Elevation is above
                        ' the pile cut off level, and "Yes" otherwise. With Pitch L 24, tip -25
                        ' and cut-off -2, the value is 24 − 0.5 − 25 = -1.5, which is above -2, so
                        ' it reads "No".
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemTipElevation & "<>""""," _
                                                                & "IF(" & formulaItemPitchL & " - 0.5 + " & formulaItemTipElevation & ">" & formulaColumnPileCutOffLevel _
                                                                & ",""No"", ""Yes"")" _
                                                                & ",""""" _
                                                             & ")")
                    Case formulaColumnIndexPlugRL
                        ' Plug RL is Platform RL minus Depth of Plug, computed only when Driven
                        ' Length is not empty. Platform RL 5 with Depth of Plug 8 gives -3.000.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemDrivenLength & "<>""""," & formulaItemPlatformRL & "-" & formulaItemDepthOfPlug & ",""""" & ")")
                        rowData.Cells(columnCntr).CellFormat.FormatString = "0.000"
                    Case formulaColumnIndexRequiredDrillOut
                        ' Required Drill Out is Plug RL minus Required Top of Soil Plug, clamped
                        ' at 0. Plug RL -3 with a required top of -5 gives 2.000; with a required
                        ' top of -2 it gives 0.
                        rowData.Cells(columnCntr).ApplyFormula("=If(" & formulaItemPlugRL & "<>""""," _
                                                               & "IF(" & formulaItemPlugRL & "-" & formulaItemRequiredTopOfSoilPlug & ">0," _
                                                               & formulaItemPlugRL & "-" & formulaItemRequiredTopOfSoilPlug & ",0), " _
                                                               & """""" _
                                                             & ")")
                        rowData.Cells(columnCntr).CellFormat.FormatString = "0.000"

                    Case Else
                        ' Every other column copies the row's value at the same index, which keeps
                        ' worksheet and DataTable columns aligned one to one.
                        SetCellValue(rowData.Cells(columnCntr), currRow(columnCntr))

                End Select
            Next

            'Increment Currrent Worksheet Row
            Dim newIndex As Integer = Math.Max(System.Threading.Interlocked.Increment(currRowIndex), currRowIndex - 1)
        Next

        'Set column formatting
        SetColumnFormatting(sheetOne)

        ' The save runs only after all rows are written. The workbook is held in m_dataWorkbook
        ' and replaced on the next export.
        SaveExport(m_dataWorkbook)
    End Sub

    ''' <summary>
    ''' Writes rows 0–7 across columns 0 to Count - 9: rows 0–6 get empty cells with header
    ''' formatting, and row 7 gets each DataTable column's Caption, which ExportToExcel later
    ''' searches by text. It then merges and styles the title bands and the label/value blocks in
    ''' columns 0–6 of rows 0–4.
    ''' </summary>
    Private Sub CreateReportBanner(ByRef sheetOne As Worksheet, ByVal dt As DataTable)
        Dim currRowIndex As Integer = 0

        currRowIndex = 0
        ' Uses the same limit as the data loop in ExportToExcel, so the caption row covers the
        ' same columns that receive data. With 100 columns that is indexes 0–91.
        Dim maxColumnRange As Integer = dt.Columns.Count - 9
        For cell = 0 To maxColumnRange
            SetHeaderCellValue(sheetOne.Rows(0).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(1).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(2).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(3).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(4).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(5).Cells(cell), "")
            SetHeaderCellValue(sheetOne.Rows(6).Cells(cell), "")

            SetHeaderCellValue(sheetOne.Rows(7).Cells(cell), dt.Columns.Item(cell).Caption)
        Next

        'Add the superheader regions
        Dim region As WorksheetMergedCellsRegion
        ' The title band spans rows 0–1 from column 7 to the last written column, with a solid
        ' fill and white 12-point text (12 * 20 twentieths of a point).
        region = sheetOne.MergedCellsRegions.Add(0, 7, 1, maxColumnRange)
        region.CellFormat.Fill = CellFill.CreateSolidFill(System.Drawing.Color.FromArgb(0, 32, 96))
        region.CellFormat.Font.ColorInfo = New WorkbookColorInfo(System.Drawing.Color.White)
        region.CellFormat.Font.Height = 12 * 20
        region.Value = "SUPPLY & INSTALL STEEL PILING"
        region.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        region.CellFormat.Alignment = HorizontalCellAlignment.Center

        ' A second filled band with white text covers rows 2–4 over the same columns.
        region = sheetOne.MergedCellsRegions.Add(2, 7, 4, maxColumnRange)
        region.CellFormat.Fill = CellFill.CreateSolidFill(System.Drawing.Color.FromArgb(0, 32, 96))
        region.CellFormat.Font.ColorInfo = New WorkbookColorInfo(System.Drawing.Color.White)
        region.Value = "PILE INPUT DATA"
        region.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        region.CellFormat.Alignment = HorizontalCellAlignment.Center

        region = sheetOne.MergedCellsRegions.Add(0, 0, 1, 1)
        region.Value = "" 'add the image
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)

        ' Columns 2–6 of rows 0–4 hold right-aligned 8-point values. Beside them, columns 0–1 hold
        ' bold 9-point labels, whose borders are set piece by piece so that rows 2–4 form one
        ' outlined box.
        region = sheetOne.MergedCellsRegions.Add(0, 2, 0, 6)
        region.Value = "Port Example, Sample Region"
        SetCellRegionFormatting(region, CellBorderLineStyle.Thin)
        region.CellFormat.Font.Height = 8 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Right
        ' Removing the bottom border leaves no line between this region and the row 1 value below
        ' it.
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.None

        region = sheetOne.MergedCellsRegions.Add(1, 2, 1, 6)
        region.Value = "Example Gas Facility"
        region.CellFormat.Font.Height = 8 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Right

        region = sheetOne.MergedCellsRegions.Add(2, 0, 2, 1)
        region.Value = "Owner"
        region.CellFormat.Font.Height = 9 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        region = sheetOne.MergedCellsRegions.Add(2, 2, 2, 6)
        region.Value = "Northwind Energy Co"
        region.CellFormat.Font.Height = 8 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Right

        region = sheetOne.MergedCellsRegions.Add(3, 0, 3, 1)
        region.Value = "Contractor"
        region.CellFormat.Font.Height = 9 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin


        region = sheetOne.MergedCellsRegions.Add(3, 2, 3, 6)
        region.Value = "Contoso Builders Co"
        region.CellFormat.Font.Height = 8 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Right


        region = sheetOne.MergedCellsRegions.Add(4, 0, 4, 1)
        region.Value = "Subcontractor"
        region.CellFormat.Font.Height = 9 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Left
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        region.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin


        region = sheetOne.MergedCellsRegions.Add(4, 2, 4, 6)
        region.Value = "Fabrikam Foundations Co"
        region.CellFormat.Font.Height = 8 * 20
        region.CellFormat.Alignment = HorizontalCellAlignment.Right
        region.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
    End Sub

    ''' <summary>
    ''' The date pickers are enabled only while the checkbox is ticked, and btnSearch_Click reads
    ''' them only in that state.
    ''' </summary>
    Private Sub chkDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' Attaches the calc manager before any data is bound, because the grid needs it to evaluate
    ''' the column formulas set in dgView_InitializeLayout. Both combos get a "Select..." row at
    ''' index 0. btnSearch_Click reads a selection only when its index is above 0, so the
    ''' placeholder means no filter.
    ''' </summary>
    Private Sub frmProductionReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.dgView.CalcManager = Me.UltraCalcManager1

            Dim dtb As DataTable

            dtb = clsDBPileSchedule.GetPileAreaList

            Dim drPileArea As DataRow
            drPileArea = dtb.NewRow
            ' Only column 0 of the new row is set, so the placeholder shows only if column 0 is
            ' the PileArea column.
            drPileArea(0) = "Select..."
            dtb.Rows.InsertAt(drPileArea, 0)

            cboPileArea.DataSource = dtb
            cboPileArea.DisplayMember = "PileArea"
            cboPileArea.ValueMember = "PileArea"

            ' The inserted placeholder makes the count at least one here, so the diameter list
            ' loads whenever the area query succeeds.
            If dtb.Rows.Count > 0 Then

                cboPileArea.SelectedIndex = 0

                Dim dtbPileDia As DataTable
                dtbPileDia = clsDBPileSchedule.GetPileDiameterList

                Dim drNew As DataRow
                drNew = dtbPileDia.NewRow
                drNew(0) = "Select..."
                dtbPileDia.Rows.InsertAt(drNew, 0)

                cboPileDiameter.DataSource = dtbPileDia
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the filter controls into query arguments, refreshes m_dtReport and rebinds the grid,
    ''' then rebuilds the two-level header layout and locks columns. Any exception, such as a
    ''' missing column name, is shown in a message box, and Finally restores the cursor.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            'Create the workbook
            m_dataWorkbook = New Workbook()

            ' The area filter is a pattern wrapped in %. Selecting area "A1" gives "%A1%", and the
            ' placeholder leaves it as "%". The diameter stays an empty string when the
            ' placeholder is selected.
            Dim strPileAArea As String = "%"
            Dim strPileDiameter As String = ""
            Dim dteStartDriveDate As Date
            Dim dteEndDriveDate As Date
            dteEndDriveDate = dteEndDriveDate.AddHours(23)
            dteEndDriveDate = dteEndDriveDate.AddMinutes(59)
            dteEndDriveDate = dteEndDriveDate.AddSeconds(59)

            If cboPileArea.SelectedIndex > 0 Then
                strPileAArea &= cboPileArea.Text & "%"
            End If
            If chkDate.Checked = True Then
                ' Parsing the short date string drops the time of day, so the start is midnight of
                ' the chosen day. The end is then moved to 23:59:59 of its day, so records from
                ' the whole last day are included.
                dteStartDriveDate = DateTime.Parse(dtpStartDate.Value.ToShortDateString)
                dteEndDriveDate = DateTime.Parse(dtpEndDate.Value.ToShortDateString)
                dteEndDriveDate = dteEndDriveDate.AddHours(23)
                dteEndDriveDate = dteEndDriveDate.AddMinutes(59)
                dteEndDriveDate = dteEndDriveDate.AddSeconds(59)
            Else
                ' With the box unticked both dates are Nothing, which for a Date means its default
                ' value, Date.MinValue.
                dteStartDriveDate = Nothing
                dteEndDriveDate = Nothing
            End If
            If cboPileDiameter.SelectedIndex > 0 Then
                strPileDiameter = cboPileDiameter.Text
            End If

            ''Delete Duplicate Piles with the same Pile Number and Pile Diamter 
            clsDBPreDrilling.RemoveDuplicatePilePreDrillRecords()

            ' This runs after the duplicate cleanup, so the report reads the cleaned records.
            m_dtReport = clsDBPileInstallationRecord.GetProductionReportForInvoiceReport(strPileAArea, strPileDiameter, dteStartDriveDate, dteEndDriveDate)

            'Set the DataSource
            dgView.DataSource = m_dtReport


            ' The ColumnLayout style lets each column's RowLayoutColumnInfo set its position, and
            ' the group headers and the loop below rely on that.
            Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = dgView.DisplayLayout.Bands(0)
            band.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout


            ''==================Merge Header=============================
            '"Column header text", Origin column index, span required

            clsGeneralMethods.MergeHeader4Grid(band, "", 0, 5)
            ' Each group spans the same column range as its Excel region in ExportToExcel; origin
            ' 5 plus span 18 ends at index 22.
            clsGeneralMethods.MergeHeader4Grid(band, "PILE DRIVING - AS BUILT", 5, 18)
            clsGeneralMethods.MergeHeader4Grid(band, "1ST RE-DRIVE", 23, 13)
            clsGeneralMethods.MergeHeader4Grid(band, "2ND RE-DRIVE", 36, 13)
            clsGeneralMethods.MergeHeader4Grid(band, "PREDRILL", 49, 4)
            clsGeneralMethods.MergeHeader4Grid(band, "PILES TRIMMED", 53, 13)
            clsGeneralMethods.MergeHeader4Grid(band, "1ST PILE EXTENSION", 66, 4)
            clsGeneralMethods.MergeHeader4Grid(band, "1ST PILE WELDING", 70, 3)
            clsGeneralMethods.MergeHeader4Grid(band, "2ND PILE EXTENSION", 73, 4)
            clsGeneralMethods.MergeHeader4Grid(band, "2ND PILE WELDING", 77, 3)
            clsGeneralMethods.MergeHeader4Grid(band, "PILE DRILLED OUT", 80, 4)
            clsGeneralMethods.MergeHeader4Grid(band, "PILE DETAILS", 84, 16)
            ''==================Merge Header=         END====================

            Dim column As UltraGridColumn
            Dim rowLayoutColumnInfo As RowLayoutColumnInfo

            ' Places every column at its own index on layout row 1, one cell wide and one high,
            ' with centred header text and a shared header colour.
            For i = 0 To m_dtReport.Columns.Count - 1
                column = band.Columns(i)
                rowLayoutColumnInfo = column.RowLayoutColumnInfo

                rowLayoutColumnInfo.OriginX = i
                rowLayoutColumnInfo.SpanX = 1

                rowLayoutColumnInfo.OriginY = 1
                rowLayoutColumnInfo.SpanY = 1

                column.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                column.Header.Appearance.BackColor = Color.FromArgb(196, 215, 155)
            Next

            ' Shows the unfiltered row count; dgView_AfterRowFilterChanged later replaces it with
            ' the count of rows that pass the filter.
            lblTotalRecord.Text = dgView.Rows.Count.ToString

            ' These columns are found by name, so each must exist in the returned table; if one is
            ' missing, an exception ends the layout setup here.
            dgView.DisplayLayout.Bands(0).Columns("PipeRecordID").Hidden = True
            dgView.DisplayLayout.Bands(0).Columns("PreDrillingID").Hidden = True
            dgView.DisplayLayout.Bands(0).Columns("PileCutOffID1").Hidden = True
            dgView.DisplayLayout.Bands(0).Columns("PileCutOffID2").Hidden = True
            dgView.DisplayLayout.Bands(0).Columns("PileCutOffID3").Hidden = True
            dgView.DisplayLayout.Bands(0).Columns("PileCutOffID4").Hidden = True

            'Set Number of columns that were not editable
            For i = 0 To 5 - 1
                dgView.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
            Next

            For i = 11 To 18
                If i <> 16 Then
                    dgView.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the grid initialises its layout on binding, so the formulas are attached to the
    ''' named columns each time a table is bound, and a missing name throws. The rules match the
    ''' worksheet formulas in ExportToExcel for tip, coating, plug and drill-out values, and the
    ''' calc manager attached in the Load handler evaluates them.
    ''' </summary>
    Private Sub dgView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgView.InitializeLayout
        e.Layout.Bands(0).Columns("Tip Elevation").Formula = "if([Driven Length] <> """", [Platform RL]-[Driven Length], """")"

        e.Layout.Bands(0).Columns("Coating Elevation -  Bottom").Formula = "if([Tip Elevation] <> """" , [Tip Elevation] + 6, """")"
        e.Layout.Bands(0).Columns("Coating issue Bottom").Formula = "if([Coating Elevation -  Bottom] <> """", if([Coating Elevation -  Bottom] > [Minimum Base of Coating Level \(m above Site Datum\)], ""Yes"", ""No""), """")"
        e.Layout.Bands(0).Columns("Coating Elevation - Top").Formula = "if([Tip Elevation] <> 0 , [Tip Elevation] + 17.44, """")"
        e.Layout.Bands(0).Columns("Coating Issue Top").Formula = "IF([Coating Elevation - Top] <> """", if([Pitch L] - 0.5 + [Tip Elevation] > [Pile cut off level \(m above Site Datum\)], ""No"", ""Yes""), """")"
        e.Layout.Bands(0).Columns("Plug RL").Formula = "if([Driven Length] <> """", [Platform RL]-[Depth of Plug], """")"
        e.Layout.Bands(0).Columns("Required Drill  Out (m)").Formula = "if([Plug RL] <> """", if(([Plug RL] - [Required Top of Soil Plug]) > 0 , [Plug RL] - [Required Top of Soil Plug], 0), """")"
        ' N3 shows three decimals, matching the 0.000 format used in the export.
        e.Layout.Bands(0).Columns("Required Drill  Out (m)").Format = "N3"
        ' Drilled out lin m is Plug Depth After minus Plug Depth Before, floored at 0. For
        ' example, 9 after and 6 before give 3, while 5 after and 6 before give 0.
        e.Layout.Bands(0).Columns("Drilled out lin m").Formula = "if([Plug Depth After] <> """", if(([Plug Depth After] - [Plug Depth Before]) >= 0 , [Plug Depth After] - [Plug Depth Before], 0), """")"

        ' Re-drive tips apply the same rule, Platform RL minus driven length, using each
        ' re-drive's own driven length.
        e.Layout.Bands(0).Columns("1st Re-Drive Tip Elevation").Formula = "if([1st Re-Drive Driven Length] <> """", [Platform RL]-[1st Re-Drive Driven Length], """")"
        e.Layout.Bands(0).Columns("2nd Re-Drive Tip Elevation").Formula = "if([2nd Re-Drive Driven Length] <> """", [Platform RL]-[2nd Re-Drive Driven Length], """")"

        e.Layout.Bands(0).Columns("1st Re-Drive Coating Elevation - Top").Formula = "if([1st Re-Drive Tip Elevation] <> 0 , [1st Re-Drive Tip Elevation] + 17.44, """")"
        e.Layout.Bands(0).Columns("2nd Re-Drive Coating Elevation - Top").Formula = "if([2nd Re-Drive Tip Elevation] <> 0 , [2nd Re-Drive Tip Elevation] + 17.44, """")"
        ' Re-drive coating checks compare against the same pile cut off level as the first drive.
        e.Layout.Bands(0).Columns("1st Re-Drive Coating Issue Top").Formula = "IF([1st Re-Drive Coating Elevation - Top] <> """", if([1st Re-Drive Pitch L] - 0.5 + [1st Re-Drive Tip Elevation] > [Pile cut off level \(m above Site Datum\)], ""No"", ""Yes""), """")"
        e.Layout.Bands(0).Columns("2nd Re-Drive Coating Issue Top").Formula = "IF([2nd Re-Drive Coating Elevation - Top] <> """", if([2nd Re-Drive Pitch L] - 0.5 + [2nd Re-Drive Tip Elevation] > [Pile cut off level \(m above Site Datum\)], ""No"", ""Yes""), """")"

        ' Every Boolean column gets the same Style value, assigned as a number.
        For i = 0 To e.Layout.Bands(0).Columns.Count - 1
            If e.Layout.Bands(0).Columns(i).DataType Is GetType(System.Boolean) Then
                e.Layout.Bands(0).Columns(i).Style = 40
            End If
        Next

    End Sub

    ''' <summary>
    ''' For DateTime columns the conditions are copied to an array first, because the collection is
    ''' cleared next. Each one is then re-added, in its original order, wrapped in a
    ''' DateFilterCondition built from it. Filters on columns of other types are kept as entered.
    ''' </summary>
    Private Sub dgView_BeforeRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterChangedEventArgs) Handles dgView.BeforeRowFilterChanged
        If e.NewColumnFilter.Column.DataType Is GetType(System.DateTime) Then
            Dim fcs As Object() = e.NewColumnFilter.FilterConditions.All
            e.NewColumnFilter.FilterConditions.Clear()

            For i As Integer = 0 To fcs.Length - 1
                Dim fc As FilterCondition = DirectCast(fcs(i), FilterCondition)

                ' Copy the filter conditions
                e.NewColumnFilter.FilterConditions.Add(New DateFilterCondition(fc))
            Next i
        End If
    End Sub

    ''' <summary>
    ''' For DateTime columns the drop-down list is copied out and rebuilt. Items whose text contains
    ''' "(" after the first character become one entry per calendar day, shown as dd/MM/yyyy and
    ''' holding the date without its time. A day that is already listed is skipped, so two values on
    ''' one day give a single entry. Items with no "(", or with "(" as the first character, go back
    ''' unchanged.
    ''' </summary>
    Private Sub dgView_AfterRowFilterDropDownPopulate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterDropDownPopulateEventArgs) Handles dgView.AfterRowFilterDropDownPopulate
        If e.Column.DataType Is GetType(System.DateTime) Then
            ' The upper bound is Count - 1, so an empty list gives a zero-length array and the
            ' loop below does nothing.
            Dim dropDownItems() As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem(e.ValueList.ValueListItems.Count - 1) {}
            e.ValueList.ValueListItems.CopyTo(dropDownItems, 0)
            e.ValueList.ValueListItems.Clear()

            For i As Integer = 0 To dropDownItems.Length - 1
                ' Declare a variable to store the distinct list of formatted dates
                Dim tempString As String

                If dropDownItems(i).DisplayText.IndexOf("(") > 0 Then
                    ' Format the date string
                    tempString = DirectCast(dropDownItems(i).DataValue, DateTime).ToString("dd/MM/yyyy")

                    ' Create a ValueListItem hosting the formatted date string
                    Dim newListItem As New Infragistics.Win.ValueListItem(DirectCast(dropDownItems(i).DataValue, DateTime).Date, tempString)

                    ' Add the formatted date to the value list if it does not exist yet
                    If e.ValueList.ValueListItems.All.Where(Function(item) DirectCast(item, _
                    Infragistics.Win.ValueListItem).DisplayText.Equals(tempString)).Count = 0 Then
                        e.ValueList.ValueListItems.Add(newListItem)
                    End If
                Else
                    e.ValueList.ValueListItems.Add(dropDownItems(i))
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Counts only the rows that pass the current filters, replacing the total set after the
    ''' search.
    ''' </summary>
    Private Sub dgView_AfterRowFilterChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventArgs) Handles dgView.AfterRowFilterChanged
        lblTotalRecord.Text = dgView.Rows.FilteredInRowCount.ToString
    End Sub

    Private Sub dgView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles dgView.AfterCellUpdate
    End Sub

    Private Sub dgView_BeforeCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventArgs) Handles dgView.BeforeCellUpdate
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgView.MouseUp
    End Sub

End Class

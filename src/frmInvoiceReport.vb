' Builds pile delivery, installation, testing, pre-drill, trim and drill-out summaries as Excel
' worksheets, for a weekly range and for a monthly range, shows them in grids and saves them as
' .xlsx files. A search button creates a fresh workbook and writes the banner and three header
' rows into rows 0-8. For each week or month it then writes a three-row block from row 9 down, one
' row per pile diameter, filled by the Fill* methods from database tables. The workbook is kept in
' a field and copied into a DataTable for the grid; on export it gets a totals footer, print
' layout and a save dialog. Column positions are shared by the header builders, the Fill* methods,
' the footer formulas and the grid layouts, so they must change together: the weekly sheet uses
' columns 0-18 and the monthly sheet columns 0-20.
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports Infragistics.Win

Public Class frmInvoiceReport
    ''' <summary>
    ''' Parent form handed to the constructor; the shown code only stores it.
    ''' </summary>
    Dim formParent As Form = Nothing
    Dim frm As Form
    Dim m_strPileNumber As String = ""
    ''' <summary>
    ''' Title for the banner's lower band; each search handler sets it just before
    ''' CreateReportBanner reads it.
    ''' </summary>
    Dim m_strTitle As String = "PILE DELIVERY TO SITE AND INSTALLATION SUMMARY"
    Dim m_dataWorkbookDaily As Workbook
    ''' <summary>
    ''' The weekly and monthly workbooks are replaced on every search and read again on export,
    ''' where a Nothing value means no search has run for that tab yet.
    ''' </summary>
    Dim m_dataWorkbookWeekly As Workbook
    Dim m_dataWorkbookMonthly As Workbook
    ''' <summary>
    ''' Set once an export has appended the footer to the current workbook and cleared by each new
    ''' search, so repeated exports of one search do not add a second footer or formula block.
    ''' </summary>
    Dim m_blnWeeklyFooterAdded As Boolean = False
    Dim m_blnMonthlyFooterAdded As Boolean = False
    ''' <summary>
    ''' Stores the parent form after the designer-generated controls are created.
    ''' </summary>
    Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub
    ''' <summary>
    ''' Only the "Export Excel" item does anything. The selected tab decides which stored workbook
    ''' is exported: index 0 is weekly and index 1 is monthly. Exceptions from formatting or footer
    ''' creation are shown in a message box instead of propagating.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, _
                                        ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) _
                                        Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Export Excel"

                    ' Needs both the weekly tab and a workbook from an earlier weekly search;
                    ' otherwise control falls to the monthly test and then to the "no record"
                    ' message.
                    If tabMain.SelectedIndex = 0 And m_dataWorkbookWeekly IsNot Nothing Then
                        'This section is to format Excel export file
                        Dim x As Worksheet = m_dataWorkbookWeekly.Worksheets(0) 'we will take just sheet number 1, not care any other sheet in that file
                        ' Footer and formatting are written into the stored workbook itself, once
                        ' per search, so a second export of the same search saves the same sheet.
                        If Not m_blnWeeklyFooterAdded Then
                            ' Rows 9 onward are the week blocks written by the search; data
                            ' columns 3-18 get thin grey borders so empty cells, such as a
                            ' diameter with no records, still show the grid. This runs before the
                            ' footer is added, so the footer rows are styled only by their own
                            ' methods.
                            For i As Integer = 9 To x.Rows.Count - 1
                                For j As Integer = 3 To 18
                                    SetCellFormatting(x.Rows(i).Cells(j), CellBorderLineStyle.Thin)
                                Next
                                ' Column 2 holds the diameter labels; they get the same green used
                                ' for the footer's labels and the grid headers.
                                x.Rows(i).Cells(2).CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(196, 215, 155))
                            Next
                            ' The weekly footer is passed the last row index; it writes its SUM
                            ' row one row below that and the signature blocks under the SUM row.
                            CreateReportFooter4Weekly(x, x.Rows.Count - 1)
                            m_blnWeeklyFooterAdded = True
                        End If
                        ' Frozen panes and column widths are plain property assignments, so
                        ' reapplying them on every export gives the same result.
                        Call WorkSheetFormatting(x)
                        Call SaveExport(m_dataWorkbookWeekly)
                    ElseIf tabMain.SelectedIndex = 1 And m_dataWorkbookMonthly IsNot Nothing Then
                        Dim x As Worksheet = m_dataWorkbookMonthly.Worksheets(0) 'we will take just sheet number 1, not care any other sheet in that file
                        ' Same steps for the monthly workbook, whose data columns run from 3 to
                        ' 20.
                        If Not m_blnMonthlyFooterAdded Then
                            For i As Integer = 9 To x.Rows.Count - 1
                                For j As Integer = 3 To 20
                                    SetCellFormatting(x.Rows(i).Cells(j), CellBorderLineStyle.Thin)
                                Next
                                x.Rows(i).Cells(2).CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(196, 215, 155))
                            Next
                            ' The monthly footer is passed Rows.Count, not Rows.Count - 1, and
                            ' CreateReportFooter adds one more row before its repeated header,
                            ' leaving a gap above the totals section.
                            CreateReportFooter(x, x.Rows.Count)
                            m_blnMonthlyFooterAdded = True
                        End If
                        Call WorkSheetFormatting(x)
                        Call SaveExport(m_dataWorkbookMonthly)
                    Else
                        ' Shown when the selected tab has no searched workbook yet, or when a tab
                        ' other than the first two is selected.
                        MessageBox.Show("There is no record")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#Region "Some Generics Methods"
    ''' <summary>
    ''' Shared so the Shared CreateReportBanner can call it; writes the value as top-aligned,
    ''' centred, wrapped text and sets no borders, which is how the banner blanks rows 0-8.
    ''' </summary>
    Private Shared Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object)
        cell.Value = value
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub
    ''' <summary>
    ''' Header cell with the given border style on all four sides; used for the diameter labels and
    ''' the "Week Ending" caption.
    ''' </summary>
    Private Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.Value = value
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
    End Sub
    ''' <summary>
    ''' Column-header style: bold, 9 pt (font height is in twentieths of a point, so 180 = 9 pt),
    ''' solid fill in the given colour and borders on every side; used for the subtitle and unit
    ''' rows of the header.
    ''' </summary>
    Private Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle, ByVal cellColor As Color)
        cell.Value = value
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
        cell.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cell.CellFormat.Font.Height = 180
        cell.CellFormat.Fill = CellFill.CreateSolidFill(cellColor)
    End Sub
    ''' <summary>
    ''' Data-cell writer for the Fill* methods: centred both ways, wrapped, with grey borders of the
    ''' given style. The running totals call it once per month on the same cell, so only the last
    ''' written value remains.
    ''' </summary>
    Private Sub SetCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.Value = value
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.TopBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.RightBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub
    ''' <summary>
    ''' Same format as SetCellValue without touching the value; the export loop applies it to
    ''' existing data cells and the footer methods apply it after writing a formula, so the formula
    ''' is kept.
    ''' </summary>
    Private Sub SetCellFormatting(ByVal cell As WorksheetCell, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.TopBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.RightBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderColorInfo = New WorkbookColorInfo(Color.Gray)
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub
    ''' <summary>
    ''' Shared region format so CreateReportBanner can call it; borders keep the default colour
    ''' rather than the grey used on data cells.
    ''' </summary>
    Private Shared Sub SetCellRegionFormatting(ByVal cell As WorksheetMergedCellsRegion, ByVal cellBorderStyle As CellBorderLineStyle)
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
    ''' Merged-region form of the coloured header style, bold 9 pt with a solid fill; used for the
    ''' header group titles and the weekly signature captions.
    ''' </summary>
    Private Sub SetCellRegionFormatting(ByVal cell As WorksheetMergedCellsRegion, ByVal cellBorderStyle As CellBorderLineStyle, ByVal cellColor As Color)
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
        cell.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cell.CellFormat.Font.Height = 180
        cell.CellFormat.Fill = CellFill.CreateSolidFill(cellColor)
    End Sub
#End Region
#Region "Save Export Excel and Text"
    ''' <summary>
    ''' Asks for a .xlsx path and writes the workbook there, switching it to the 2007 format first
    ''' so the content matches the extension the dialog forces. A cancelled dialog saves nothing,
    ''' but the format and default-font changes stay on the stored workbook.
    ''' </summary>
    Private Sub SaveExport(ByVal dataWorkbook As Workbook)
        Dim saveFileDialog = New SaveFileDialog
        saveFileDialog.Filter = "Excel files|*.xlsx"
        saveFileDialog.DefaultExt = "xlsx"
        dataWorkbook.SetCurrentFormat(WorkbookFormat.Excel2007)
        'Modify the workbook before saving.  This code sets the font name and height
        ' for the 'Normal' cell style to affect all cells in the workbook
        ' that use the 'Normal' cell style.
        Dim font As IWorkbookFont = dataWorkbook.Styles.NormalStyle.StyleFormat.Font
        font.Name = "Calibri"
        ' 20 * 9 twentieths of a point gives a 9 pt default for every cell using the Normal style;
        ' cells given their own font height keep it.
        font.Height = 20 * 9
        ' Errors opening or writing the file are shown and the method returns; showing the dialog
        ' itself is outside the Try.
        If (saveFileDialog.ShowDialog() = DialogResult.OK) Then
            Try
                Using outputStream As Stream = saveFileDialog.OpenFile()
                    dataWorkbook.Save(outputStream)
                    outputStream.Close()
                End Using
                MessageBox.Show("Done")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
#End Region


#Region "Start Header"
#Region "Some methods to Create the Header of the Report"
    ''' <summary>
    ''' Writes the banner across columns 0 to intTotalColumnIndex, which is 18 for weekly and 20 for
    ''' monthly. It first writes an empty formatted value into every cell of rows 0-8;
    ''' LoadWorkbookToGrid later takes its column count from the cells on row 6. It then builds a
    ''' left block in columns 0-6 (a boxed blank corner, right-aligned text lines and three bold
    ''' labels). Finally it builds a right block from column 7 to the last column, with fixed text
    ''' over rows 0-1 and strTitle over rows 2-4.
    ''' </summary>
    Friend Shared Sub CreateReportBanner(ByRef sheetOne As Worksheet, ByVal intTotalColumnIndex As Integer, ByVal strTitle As String)
        Dim currCol As Integer = 0
        currCol = 0
        Dim y As Integer = 0
        ' x only counts iterations while currCol advances in step, so columns 0 to
        ' intTotalColumnIndex inclusive are covered: 19 columns weekly, 21 monthly.
        For x As Integer = y To intTotalColumnIndex
            SetHeaderCellValue(sheetOne.Rows(0).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(1).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(2).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(3).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(4).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(5).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(6).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(7).Cells(currCol), "")
            SetHeaderCellValue(sheetOne.Rows(8).Cells(currCol), "")
            currCol = currCol + 1
        Next
        'SUPPLY & INSTALL PILINGS banner
        Dim mergedCellRegion As WorksheetMergedCellsRegion = _
        sheetOne.MergedCellsRegions.Add(0, 7, 1, intTotalColumnIndex)
        ' Rows 0-1, columns 7 to the last column: navy fill and white 12 pt text (240 twentieths
        ' of a point).
        mergedCellRegion.CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(0, 32, 96))
        mergedCellRegion.CellFormat.Font.ColorInfo = New WorkbookColorInfo(Color.White)
        mergedCellRegion.CellFormat.Font.Height = 240
        mergedCellRegion.Value = "SUPPLY & INSTALL STEEL PILING"
        mergedCellRegion.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Center
        '-----
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(2, 7, 4, intTotalColumnIndex)
        ' Rows 2-4 of the same columns share the navy fill and white text but keep the default
        ' font size.
        mergedCellRegion.CellFormat.Fill = CellFill.CreateSolidFill(Color.FromArgb(0, 32, 96))
        mergedCellRegion.CellFormat.Font.ColorInfo = New WorkbookColorInfo(Color.White)
        ' The title band covers rows 2-4 and shows the title passed in.
        mergedCellRegion.Value = strTitle
        mergedCellRegion.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Center


        'Just a blank cell with border
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(0, 0, 1, 1)
        ' The 2x2 corner in rows 0-1, columns 0-1, stays empty but is boxed with thin borders.
        mergedCellRegion.Value = ""
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
        'Address location
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(0, 2, 0, 6)
        ' Columns 2-6 of rows 0-4 hold right-aligned 8 pt text (height 160); removing the bottom
        ' border on row 0 makes it read as one block with row 1.
        mergedCellRegion.Value = "Onslow, Western Australia"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
        mergedCellRegion.CellFormat.Font.Height = 160
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        mergedCellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.None
        '-----

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(1, 2, 1, 6)
        mergedCellRegion.Value = "Valbedex Project LNG Plant"
        mergedCellRegion.CellFormat.Font.Height = 160
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        '-----
        'third line of header
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(2, 0, 2, 1)
        ' Rows 2-4, columns 0-1, hold bold left-aligned labels. Together, the top border on the
        ' first, the bottom border on the last, and the left and right borders on all three draw a
        ' single box.
        mergedCellRegion.Value = "Owner"
        mergedCellRegion.CellFormat.Font.Height = 180
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        mergedCellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        mergedCellRegion.CellFormat.TopBorderStyle = CellBorderLineStyle.Thin
        mergedCellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        mergedCellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(2, 2, 2, 6)
        mergedCellRegion.Value = "Ixrario Australia Pty Ltd"
        mergedCellRegion.CellFormat.Font.Height = 160
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        '-----
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(3, 0, 3, 1)
        mergedCellRegion.Value = "Contractor"
        mergedCellRegion.CellFormat.Font.Height = 180
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        mergedCellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        mergedCellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        mergedCellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(3, 2, 3, 6)
        mergedCellRegion.Value = "Selvevio Western Australia Pty Ltd"
        mergedCellRegion.CellFormat.Font.Height = 160
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        '-----
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(4, 0, 4, 1)
        mergedCellRegion.Value = "Subcontractor"
        mergedCellRegion.CellFormat.Font.Height = 180
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
        mergedCellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        mergedCellRegion.CellFormat.LeftBorderStyle = CellBorderLineStyle.Thin
        mergedCellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
        mergedCellRegion.CellFormat.RightBorderStyle = CellBorderLineStyle.Thin

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(4, 2, 4, 6)
        mergedCellRegion.Value = "Nordemex Australia Pty Ltd"
        mergedCellRegion.CellFormat.Font.Height = 160
        mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Right
        mergedCellRegion.CellFormat.BottomBorderStyle = CellBorderLineStyle.Thin
    End Sub
    ''' <summary>
    ''' Writes the three monthly header rows starting at currRow across columns 0-20: group titles
    ''' on currRow, subtitles on currRow + 1 and unit labels on currRow + 2. The search calls it
    ''' with 6 so data starts on row 9, and CreateReportFooter calls it again to repeat the header
    ''' above the project totals.
    ''' </summary>
    Private Sub CreateReportHeader(ByRef sheetOne As Worksheet, ByVal currRow As Integer)
        Dim bottomFirstRow = currRow + 1
        Dim bottomSecondRow = currRow + 2
        Dim mergedCellRegion As WorksheetMergedCellsRegion
        '------
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 0, currRow, 2)
        ' Columns 0-2 of the two upper rows stay blank and borderless; the unit row later gives
        ' them "Ref", "Month" and "Pile Diameter".
        mergedCellRegion.Value = ""
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.None)

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 3, currRow, 5)
        mergedCellRegion.Value = "PILES DELIVERED TO JOB SITE"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        ' Groups without subtitles are merged down over currRow and currRow + 1 so their unit
        ' label sits directly beneath.
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 6, bottomFirstRow, 6)
        mergedCellRegion.Value = "Piles Installed"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 7, bottomFirstRow, 7)
        mergedCellRegion.Value = "Pre-Drill"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        ' Columns 8-12 hold the five testing types in the order FillPileTestingData writes them.
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 8, currRow, 12)
        mergedCellRegion.Value = "PILE TESTING"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))


        ' Columns 13-18 are three pairs (5.0M, 9.0M, <5.0M), each pair a count column then a
        ' length column per the unit row; the weekly header has no 9.0M pair.
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 13, currRow, 18)
        mergedCellRegion.Value = "PILE EXTENSIONS"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        ' Trimmed (19) and Drill Out (20) are the columns FillPileCutOffData and
        ' FillPileCleanOutData write to on the monthly tab.
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 19, bottomFirstRow, 19)
        mergedCellRegion.Value = "Piles Trimmed"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 20, bottomFirstRow, 20)
        mergedCellRegion.Value = "Drill Out"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow, 0, bottomFirstRow, 2)
        mergedCellRegion.Value = ""
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.None)


        ' Subtitle row: only columns under a multi-column group get a caption here.
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(3), "W Bands", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(4), "W/O Bands", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(5), "Total", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(8), "Indicator", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(9), "PDA", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(10), "Compressive", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(11), "Tensile", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(12), "Lateral", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(13), "5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(14), "5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(15), "9.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(16), "9.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(17), "<5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(18), "<5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        '---
        Dim headerLabelList() As String = {"Ref", "Month", "Pile Diameter", "No.", _
                                               "No.", "No.", "No.", "LnM", _
                                               "No.", "No.", "No.", "No.", _
                                               "No.", "No.", "LnM", "No.", _
                                               "Lnm", "No.", "LnM", "LnM", "LnM"}
        ' One unit label per column; the array holds 21 entries, so the upper bound 20 must change
        ' with it.
        For i As Integer = 0 To 20
            SetHeaderCellValue(sheetOne.Rows(bottomSecondRow).Cells(i), headerLabelList(i), CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        Next
    End Sub
    ''' <summary>
    ''' Weekly form of CreateReportHeader over columns 0-18. Its extensions group shrinks to columns
    ''' 13-16 with no 9.0M pair, which moves Piles Trimmed to 17 and Drill Out to 18. The weekly
    ''' search overwrites the "Month" label on row 8 after this call.
    ''' </summary>
    Private Sub CreateReportHeader4Weekly(ByRef sheetOne As Worksheet, ByVal currRow As Integer)
        Dim bottomFirstRow = currRow + 1
        Dim bottomSecondRow = currRow + 2
        Dim mergedCellRegion As WorksheetMergedCellsRegion
        '------
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 0, currRow, 2)
        mergedCellRegion.Value = ""
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.None)

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 3, currRow, 5)
        mergedCellRegion.Value = "PILES DELIVERED TO JOB SITE"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 6, bottomFirstRow, 6)
        mergedCellRegion.Value = "Piles Installed"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 7, bottomFirstRow, 7)
        mergedCellRegion.Value = "Pre-Drill"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 8, currRow, 12)
        mergedCellRegion.Value = "PILE TESTING"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))


        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 13, currRow, 16)
        mergedCellRegion.Value = "PILE EXTENSIONS"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        ' Columns 17 and 18 are where FillPileCutOffData and FillPileCleanOutData write while the
        ' weekly tab is selected.
        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 17, bottomFirstRow, 17)
        mergedCellRegion.Value = "Piles Trimmed"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 18, bottomFirstRow, 18)
        mergedCellRegion.Value = "Drill Out"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow, 0, bottomFirstRow, 2)
        mergedCellRegion.Value = ""
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.None)


        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(3), "W Bands", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(4), "W/O Bands", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(5), "Total", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(8), "Indicator", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(9), "PDA", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(10), "Compressive", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(11), "Tensile", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(12), "Lateral", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(13), "5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(14), "5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(15), "<5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        SetHeaderCellValue(sheetOne.Rows(bottomFirstRow).Cells(16), "<5.0M", CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        '---
        Dim headerLabelList() As String = {"Ref", "Month", "Pile Diameter", "No.", _
                                               "No.", "No.", "No.", "LnM", _
                                               "No.", "No.", "No.", "No.", _
                                               "No.", "No.", "LnM", "No.", _
                                               "LnM", "LnM", "LnM"}
        ' 19 labels, one for each of columns 0-18.
        For i As Integer = 0 To 18
            SetHeaderCellValue(sheetOne.Rows(bottomSecondRow).Cells(i), headerLabelList(i), CellBorderLineStyle.Thin, Color.FromArgb(217, 217, 217))
        Next
    End Sub

#End Region
#End Region

#Region "Start the Data Lines"
#Region "Create Report Footer Start 13"
    ''' <summary>
    ''' Appends the monthly project totals. After moving down one row it repeats the header at
    ''' currRow, merges "PROJECT TOTAL" over columns 0-1 from currRow + 2 to currRow + 5 and writes
    ''' a label row per diameter. Every data column 3-20 gets a SUMIF formula per diameter, so the
    ''' totals recalculate in Excel. Example: passed 30, the header takes rows 31-33 and the
    ''' 355.6mm, 457.0mm and 610.0mm totals land on rows 34, 35 and 36, with data read from row
    ''' index 9 up to 30.
    ''' </summary>
    Private Sub CreateReportFooter(ByRef sheetOne As Worksheet, ByVal currRow As Integer)
        currRow = currRow + 1 'Increase one row
        CreateReportHeader(sheetOne, currRow)
        Dim mergedCellRegion As WorksheetMergedCellsRegion

        mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow + 2, 0, currRow + 5, 1)
        mergedCellRegion.Value = "PROJECT TOTAL"
        SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)

        ' These labels match the text the search writes in column 2, which is what the SUMIF
        ' criteria compare against.
        SetHeaderCellValue(sheetOne.Rows(currRow + 3).Cells(2), "355.6mm", CellBorderLineStyle.Thin, Color.FromArgb(196, 215, 155))
        SetHeaderCellValue(sheetOne.Rows(currRow + 4).Cells(2), "457.0mm", CellBorderLineStyle.Thin, Color.FromArgb(196, 215, 155))
        SetHeaderCellValue(sheetOne.Rows(currRow + 5).Cells(2), "610.0mm", CellBorderLineStyle.Thin, Color.FromArgb(196, 215, 155))
        ' endRowIndex is currRow - 1, the row just above the repeated header, so the footer's own
        ' rows stay out of the sums.
        For i As Integer = 3 To 20
            CalProjectTotal(sheetOne, currRow - 1, i, "355.6mm", sheetOne.Rows(currRow + 3).Cells(i))
            CalProjectTotal(sheetOne, currRow - 1, i, "457.0mm", sheetOne.Rows(currRow + 4).Cells(i))
            CalProjectTotal(sheetOne, currRow - 1, i, "610.0mm", sheetOne.Rows(currRow + 5).Cells(i))
        Next
    End Sub
    ''' <summary>
    ''' Appends the weekly footer: one totals row summing each of columns 3-18 over all diameters
    ''' together, then four signature blocks side by side. With currRow passed as n, the totals row
    ''' is n + 1 and covers rows 9 to n, and the signature captions start on row n + 3.
    ''' </summary>
    Private Sub CreateReportFooter4Weekly(ByRef sheetOne As Worksheet, ByVal currRow As Integer)
        currRow = currRow + 2
        ' endRowIndex here is n + 1 and CalProjectTotal4Weekly stops at endRowIndex - 1, so the
        ' row receiving each formula is not inside its own range.
        For i As Integer = 3 To 18
            CalProjectTotal4Weekly(sheetOne, currRow - 1, i, sheetOne.Rows(currRow - 1).Cells(i))
        Next
        'Create signature here

        Dim mergedCellRegion As WorksheetMergedCellsRegion
        Dim bottomFirstRow = currRow + 1
        Dim FirstCol As Integer = 3
        ' Four blocks of four columns starting at column 3 (3-6, 7-10, 11-14, 15-18) fill exactly
        ' the weekly data columns; each has a caption row and three-row boxes for name, signature
        ' and date.
        For i As Integer = 1 To 4
            Dim strName As String = ""
            Select Case i - 1
                Case 0
                    strName = "SUMMARY COMPLIED BY"
                Case 1
                    strName = "SUMMARY CHECKED BY"
                Case 2
                    strName = "SUMMARY CHECKED BY"
                Case 3
                    strName = "SUMMARY VERIFIED BY"
            End Select


            ' Caption row in green; the boxes below get 6 pt (height 120) labels aligned top-left,
            ' leaving space under them.
            mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow, FirstCol, bottomFirstRow, FirstCol + 3)
            mergedCellRegion.Value = strName
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin, Color.FromArgb(196, 215, 155))
            'Create Name
            mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow + 1, FirstCol, bottomFirstRow + 3, FirstCol + 3)
            mergedCellRegion.Value = "Name"
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
            mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
            mergedCellRegion.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
            mergedCellRegion.CellFormat.Font.Height = 120
            'Create Signature
            mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow + 4, FirstCol, bottomFirstRow + 6, FirstCol + 3)
            mergedCellRegion.Value = "Signature"
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
            mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
            mergedCellRegion.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
            mergedCellRegion.CellFormat.Font.Height = 120
            'Create Date
            mergedCellRegion = sheetOne.MergedCellsRegions.Add(bottomFirstRow + 7, FirstCol, bottomFirstRow + 9, FirstCol + 3)
            mergedCellRegion.Value = "Date"
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
            mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
            mergedCellRegion.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
            mergedCellRegion.CellFormat.Font.Height = 120
            ' The next block starts four columns to the right.
            FirstCol = FirstCol + 4
        Next
    End Sub
#End Region

#Region "Current code for tally the footer"
    ''' <summary>
    ''' Writes into cellFooter a SUMIF that adds column currBottomCellIndex over the rows whose
    ''' column C text equals strDiameter. The sum range starts at row index 9 (A1 row 10, the first
    ''' data row) and ends at endRowIndex. Example: column 3 and endRowIndex 30 give the sum range
    ''' D10:D31, with criteria read from column C starting at C10.
    ''' </summary>
    Private Sub CalProjectTotal(ByRef sheetOne As Worksheet, ByVal endRowIndex As Integer, ByVal currBottomCellIndex As Integer, ByVal strDiameter As String, ByVal cellFooter As WorksheetCell)
        ' A1 text without the worksheet name, e.g. D10 for row index 9 and column index 3.
        Dim bottomStartCell As String = sheetOne.Rows(9).Cells(currBottomCellIndex).ToString(CellReferenceMode.A1, False)
        Dim bottomEndCell As String = sheetOne.Rows(endRowIndex).Cells(currBottomCellIndex).ToString(CellReferenceMode.A1, False)

        ' The doubled quotes put strDiameter inside quotes in the formula, so the criterion is the
        ' literal label text.
        cellFooter.ApplyFormula("=SUMIF(C10:C" & endRowIndex & ",""" & strDiameter & """, " & bottomStartCell & ":" & bottomEndCell & ")")
        SetCellFormatting(cellFooter, CellBorderLineStyle.Thin)
    End Sub
    ''' <summary>
    ''' Weekly total: a plain SUM of column currBottomCellIndex from row index 9 to endRowIndex - 1,
    ''' for every diameter row together; column 5 with endRowIndex 31 gives =SUM(F10:F31).
    ''' </summary>
    Private Sub CalProjectTotal4Weekly(ByRef sheetOne As Worksheet, ByVal endRowIndex As Integer, ByVal currBottomCellIndex As Integer, ByVal cellFooter As WorksheetCell)
        Dim bottomStartCell As String = sheetOne.Rows(9).Cells(currBottomCellIndex).ToString(CellReferenceMode.A1, False)
        Dim bottomEndCell As String = sheetOne.Rows(endRowIndex - 1).Cells(currBottomCellIndex).ToString(CellReferenceMode.A1, False)

        cellFooter.ApplyFormula("=" & "SUM(" & bottomStartCell & ":" & bottomEndCell & ")")
        SetCellFormatting(cellFooter, CellBorderLineStyle.Thin)
    End Sub
#End Region

#Region "End the Report"
    'Format the worksheet to print the pages well
    Private Sub WorkSheetFormatting(ByVal worksheet As Worksheet)
        ' Freezes the nine banner and header rows (0-8) and the reference, date and diameter
        ' columns (0-2), so they stay visible while the data scrolls.
        worksheet.DisplayOptions.PanesAreFrozen = True
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = 9
        worksheet.DisplayOptions.FrozenPaneSettings.FrozenColumns = 3
        ' Widths are in 256ths of a character width; columns not set below keep this default.
        worksheet.DefaultColumnWidth = 2000
        worksheet.Columns(0).Width = 1000
        worksheet.Columns(1).Width = 3000
        worksheet.Columns(2).Width = 3400
        worksheet.Columns(3).Width = 2400
        worksheet.Columns(4).Width = 3000
        worksheet.Columns(8).Width = 2400
        worksheet.Columns(10).Width = 3400
        worksheet.Columns(19).Width = 2400
        ' Row 5, empty between the banner text and the header, is made very short (height in
        ' twentieths of a point).
        worksheet.Rows(5).Height = 60
    End Sub
#End Region
#End Region

#Region "Check and Fill Data"
    'Check Pile Delivery and Autofill it
    Private Sub FillPileDeliveredData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dtPileDelivery As DataTable)
        ' For each diameter, groups delivery rows by year and month of TransactionDate and counts
        ' rows with and without driving bands. Counts are added month by month and written after
        ' each month, so columns 3 and 4 end with the totals over the whole table and column 5
        ' holds their sum. Example: months with 3 banded and 1 unbanded, then 2 and 0, give 5, 1
        ' and 6. A diameter with no rows leaves its cells untouched; diameters are compared with
        ' PipeDiameter as exact text.
        For Each diam In {"355.6", "457", "610"}
            ' Field(Of Boolean) throws on a null DrivingBands value, which the caller catches and
            ' reports. The query is deferred, so the error surfaces at Count or indexing below,
            ' after earlier diameters have been written.
            Dim pileDelivered = From row In dtPileDelivery _
                                Let yearDate = row.Field(Of DateTime)("TransactionDate").Year _
                                Let monthDate = row.Field(Of DateTime)("TransactionDate").Month _
                                Where row.Field(Of String)("PipeDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        WBand = DateGroup.Count(Function(r) r.Field(Of Boolean)("DrivingBands")), _
                                       WOBand = DateGroup.Count(Function(r) (r.Field(Of Boolean)("DrivingBands") = False))

            ' currRow is a ByVal copy: 355.6 uses the block's first row, 457 the second and 610
            ' the third, and the caller's row is unchanged. This order must match the column 2
            ' labels.
            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            'Fill data here
            Dim intWBand As Integer = 0
            Dim intWOBand As Integer = 0
            ' Count and each index evaluate the query again against the table.
            For j As Integer = 0 To pileDelivered.Count - 1
                Dim monthDelivered = pileDelivered(j)
                intWBand = intWBand + monthDelivered.WBand
                intWOBand = intWOBand + monthDelivered.WOBand
                SetCellValue(sheetOne.Rows(currRow).Cells(3), intWBand, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(4), intWOBand, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(5), intWBand + intWOBand, CellBorderLineStyle.Thin)
            Next
        Next
    End Sub
    'Check Pile Testing and Autofill it
    Private Sub FillPileTestingData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dt As DataTable)
        ' Same monthly grouping by CreatedDate, counting rows per PileTestingType value into
        ' columns 8-12 (Indicator, PDA, Compressive, Tensile, Lateral); a row whose type matches
        ' none of the five is grouped but counted nowhere.
        For Each diam In {"355.6", "457", "610"}

            Dim pileTesting = From row In dt _
                                Let yearDate = row.Field(Of DateTime)("CreatedDate").Year _
                                Let monthDate = row.Field(Of DateTime)("CreatedDate").Month _
                                Where row.Field(Of String)("PileDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        Indicator = DateGroup.Count(Function(r) r.Field(Of Int16)("PileTestingType") = frmTabletPileTesting.PileTestingType.IndicatorPiles), _
                                       PDA = DateGroup.Count(Function(r) (r.Field(Of Int16)("PileTestingType") = frmTabletPileTesting.PileTestingType.PDA)), _
                                       Compressive = DateGroup.Count(Function(r) r.Field(Of Short)("PileTestingType") = frmTabletPileTesting.PileTestingType.Compression), _
                                       Tensile = DateGroup.Count(Function(r) (r.Field(Of Int16)("PileTestingType") = frmTabletPileTesting.PileTestingType.Tensile)), _
                                       Lateral = DateGroup.Count(Function(r) r.Field(Of Int16)("PileTestingType") = frmTabletPileTesting.PileTestingType.Lateral)

            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            'Fill data here
            Dim intIndicator As Integer = 0
            Dim intPDA As Integer = 0
            Dim intCompressive As Integer = 0
            Dim intTensile As Integer = 0
            Dim intLateral As Integer = 0
            ' All five running totals are rewritten every month, so the cells end with the totals
            ' for the whole table.
            For j As Integer = 0 To pileTesting.Count - 1
                Dim monthTested = pileTesting(j)
                intIndicator = intIndicator + monthTested.Indicator
                intPDA = intPDA + monthTested.PDA
                intCompressive = intCompressive + monthTested.Compressive
                intTensile = intTensile + monthTested.Tensile
                intLateral = intLateral + monthTested.Lateral
                SetCellValue(sheetOne.Rows(currRow).Cells(8), intIndicator, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(9), intPDA, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(10), intCompressive, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(11), intTensile, CellBorderLineStyle.Thin)
                SetCellValue(sheetOne.Rows(currRow).Cells(12), intLateral, CellBorderLineStyle.Thin)
            Next
        Next
    End Sub
    'Check Piles Installed and Autofill it
    Private Sub FillPilesInstalledData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dt As DataTable)
        ' Installed piles: per diameter, counts rows per CreatedDate month and writes the running
        ' total into column 6.
        For Each diam In {"355.6", "457", "610"}

            ' VB string comparison treats Nothing as "", so a null or empty PileNumber is not
            ' counted; a null CreatedDate makes Field(Of DateTime) throw, which the caller
            ' reports.
            Dim pilesInstalled = From row In dt _
                                Let yearDate = row.Field(Of DateTime)("CreatedDate").Year _
                                Let monthDate = row.Field(Of DateTime)("CreatedDate").Month _
                                Where row.Field(Of String)("PileDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        PileNumber = DateGroup.Count(Function(r) r.Field(Of String)("PileNumber") <> "")

            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            'Fill data here
            Dim intPilesInstalled As Integer = 0
            For j As Integer = 0 To pilesInstalled.Count - 1
                Dim monthInstalled = pilesInstalled(j)
                intPilesInstalled = intPilesInstalled + monthInstalled.PileNumber
                SetCellValue(sheetOne.Rows(currRow).Cells(6), intPilesInstalled, CellBorderLineStyle.Thin)
            Next
        Next
    End Sub
    'Check Piles Predrilled and Autofill it
    Private Sub FillPilePredrillData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dt As DataTable)
        ' Pre-drill length: per diameter, sums ActualDepth per CreatedDate month and writes the
        ' running Decimal total into column 7.
        For Each diam In {"355.6", "457", "610"}
            ' ActualDepth is text parsed by Decimal.Parse under the current culture; an empty or
            ' null value throws, and the caller shows the pre-drill message.
            Dim pilesPredrilled = From row In dt _
                                Let yearDate = row.Field(Of DateTime)("CreatedDate").Year _
                                Let monthDate = row.Field(Of DateTime)("CreatedDate").Month _
                                Where row.Field(Of String)("PileDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        SumPreDrillPiles = DateGroup.Sum(Function(r) Decimal.Parse(r.Field(Of String)("ActualDepth")))

            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            'Fill data here
            Dim decPreDrillLength As Decimal = 0
            For j As Integer = 0 To pilesPredrilled.Count - 1
                Dim monthPredrilled = pilesPredrilled(j)
                decPreDrillLength = decPreDrillLength + monthPredrilled.SumPreDrillPiles
                SetCellValue(sheetOne.Rows(currRow).Cells(7), decPreDrillLength, CellBorderLineStyle.Thin)
            Next
        Next
    End Sub
    'Check Piles Cutoff and Autofill it
    Private Sub FillPileCutOffData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dt As DataTable)
        ' Trimmed length: per diameter, sums ActualOffCutLength, parsed from text like
        ' ActualDepth, per CutOffDate month.
        For Each diam In {"355.6", "457", "610"}
            Dim pilesCutoff = From row In dt _
                                Let yearDate = row.Field(Of DateTime)("CutOffDate").Year _
                                Let monthDate = row.Field(Of DateTime)("CutOffDate").Month _
                                Where row.Field(Of String)("PileDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        SumCutOffLength = DateGroup.Sum(Function(r) Decimal.Parse(r.Field(Of String)("ActualOffCutLength")))

            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            Dim cellPlace As WorksheetCell
            ' The target column follows the tab selected at call time: 17 in the weekly layout, 19
            ' in the monthly one.
            If tabMain.SelectedTab.Name = "tpWeekly" Then
                cellPlace = sheetOne.Rows(currRow).Cells(17)
            ElseIf tabMain.SelectedTab.Name = "tpMonthly" Then
                cellPlace = sheetOne.Rows(currRow).Cells(19)
            End If
            'Fill data here
            Dim decCutOffLength As Decimal = 0
            If pilesCutoff.Count > 0 Then
                For j As Integer = 0 To pilesCutoff.Count - 1
                    Dim monthCutOff = pilesCutoff(j)
                    decCutOffLength = decCutOffLength + monthCutOff.SumCutOffLength
                    SetCellValue(cellPlace, decCutOffLength, CellBorderLineStyle.Thin)
                Next
            End If
        Next
    End Sub
    'Check Pile Cleanout Backfill
    Private Sub FillPileCleanOutData(ByVal sheetOne As Worksheet, ByVal currRow As Integer, ByVal dt As DataTable)
        ' Drill-out length: per diameter, sums the Decimal CleanedOutLength per ProcessDate month,
        ' in column 18 on the weekly tab or 20 on the monthly tab; Field(Of Decimal) throws on a
        ' null length, which the caller reports.
        For Each diam In {"355.6", "457", "610"}
            Dim pilesCleanOut = From row In dt _
                                Let yearDate = row.Field(Of DateTime)("ProcessDate").Year _
                                Let monthDate = row.Field(Of DateTime)("ProcessDate").Month _
                                Where row.Field(Of String)("PileDiameter") = diam _
                                Group row By YearMonth = New With {Key .year = yearDate, Key .month = monthDate} _
                                    Into DateGroup = Group _
                                Order By YearMonth.year, YearMonth.month _
                                Select YearMonth, _
                                        SumCleanedOutLength = DateGroup.Sum(Function(r) r.Field(Of Decimal)("CleanedOutLength"))

            Select Case diam
                Case "457"
                    currRow = currRow + 1
                Case "610"
                    currRow = currRow + 1
            End Select
            Dim cellPlace As WorksheetCell
            ' Same tab-based column choice as in FillPileCutOffData.
            If tabMain.SelectedTab.Name = "tpWeekly" Then
                cellPlace = sheetOne.Rows(currRow).Cells(18)
            ElseIf tabMain.SelectedTab.Name = "tpMonthly" Then
                cellPlace = sheetOne.Rows(currRow).Cells(20)
            End If
            'Fill data here
            Dim decCleanedOutLength As Decimal = 0
            For j As Integer = 0 To pilesCleanOut.Count - 1
                Dim monthCleanedOut = pilesCleanOut(j)
                decCleanedOutLength = decCleanedOutLength + monthCleanedOut.SumCleanedOutLength
                SetCellValue(cellPlace, decCleanedOutLength, CellBorderLineStyle.Thin)
            Next
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Fills both year lists from 2010 to five years past the current year, presets the monthly
    ''' range to the current month and sets both weekly pickers to GetLastDayOfWeek of today.
    ''' </summary>
    Private Sub frmInvoiceReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim startYear As Integer = 2010
        Dim endYear As Integer = DateTime.Now.Year + 5
        For i As Integer = startYear To endYear
            cboFromYear.Items.Add(i)
            cboToYear.Items.Add(i)
        Next
        ' MonthName gives the full month name; the monthly search reads SelectedIndex, so this
        ' text must match an item in the month list for the selection to follow it.
        cboFromMonth.Text = MonthName(DateTime.Now.Month)
        cboFromYear.Text = DateTime.Now.Year.ToString
        cboToMonth.Text = MonthName(DateTime.Now.Month)
        cboToYear.Text = DateTime.Now.Year.ToString
        'Find the last day of the current week
        dtpStartDate.Value = clsGeneralMethods.GetLastDayOfWeek(Date.Now)
        dtpEndDate.Value = clsGeneralMethods.GetLastDayOfWeek(Date.Now)
    End Sub

    ''' <summary>
    ''' Weekly search. Creates a new workbook with the banner over 19 columns and the weekly header,
    ''' then one block per week between the two picked dates. For each week it runs the cleanup
    ''' calls, loads six tables for that week and fills the block. A failing section shows its own
    ''' message while the others still run. The result is kept in m_dataWorkbookWeekly and loaded
    ''' into dgWeekly.
    ''' </summary>
    Private Sub btnSearchWeeklyReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchWeeklyReport.Click
        m_dataWorkbookWeekly = New Workbook
        ' Cleared so the next export adds the footer to this new workbook.
        m_blnWeeklyFooterAdded = False
        Dim sheetOne As Worksheet = m_dataWorkbookWeekly.Worksheets.Add("Data Sheet")
        ' Going through ToShortDateString and Date.Parse drops the time of day from the picker
        ' values, so both dates start at midnight.
        Dim strStartDate As String = dtpStartDate.Value.ToShortDateString
        Dim strEndDate As String = dtpEndDate.Value.ToShortDateString
        Dim dteFromDate As Date = Date.Parse(strStartDate)
        Dim dteToDate As Date = Date.Parse(strEndDate)
        ' Moves the end to 23:59:59 of the end date, so records from that whole day are inside the
        ' range.
        dteToDate = dteToDate.AddMinutes(59)
        dteToDate = dteToDate.AddSeconds(59)
        dteToDate = dteToDate.AddHours(23)
        m_strTitle = "PILE DELIVERY TO SITE AND INSTALLATION WEEKLY SUMMARY"
        ' 18 is the last column index of the weekly layout.
        CreateReportBanner(sheetOne, 18, m_strTitle)
        CreateReportHeader4Weekly(sheetOne, 6)
        ' Must come after CreateReportHeader4Weekly, which writes "Month" into this cell; this
        ' replaces it and adds a thin border.
        SetHeaderCellValue(sheetOne.Rows(8).Cells(1), "Week Ending", CellBorderLineStyle.Thin)
        ' DateDiff with WeekOfYear counts week boundaries between the dates, so two week-end dates
        ' seven days apart give 1 and the loop runs twice; equal dates give 0 and a single week.
        Dim total As Integer = CInt(DateDiff(DateInterval.WeekOfYear, dteFromDate, dteToDate))
        Dim currRow As Integer = 9
        For i As Integer = 0 To total
            'dteWeekEnding is the last day of each week
            Dim dteWeekEnding As Date = clsGeneralMethods.GetLastDayOfWeek(dteFromDate).AddDays(i * 7)
            'dteWeekStart is the first day of biginning week
            Dim dteWeekStart As Date = clsGeneralMethods.GetFirstDayOfWeek(dteWeekEnding)
            ' The week start is taken before the time is added; the end then becomes 23:59:59 of
            ' the week's last day.
            dteWeekEnding = dteWeekEnding.AddMinutes(59)
            dteWeekEnding = dteWeekEnding.AddSeconds(59)
            dteWeekEnding = dteWeekEnding.AddHours(23)
            ' Together with the adjustment at the end of the loop, block i starts at row 9 + 3i: i
            ' = 0 starts at 9 and leaves 11; i = 1 starts at 12 and leaves 13; i = 2 starts at 15
            ' and leaves 15; i = 3 starts at 18. Both statements must change together.
            currRow = currRow + i
            Dim totalRow As Integer = currRow + 2
            ' The reference number i + 1 and the week-end date are merged down the block's three
            ' rows in columns 0 and 1.
            Dim mergedCellRegion As WorksheetMergedCellsRegion = sheetOne.MergedCellsRegions.Add(currRow, 0, totalRow, 0)
            mergedCellRegion.Value = (i + 1).ToString
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)

            mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 1, totalRow, 1)
            mergedCellRegion.Value = dteWeekEnding.ToString("dd-MMM-yyyy")
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
            mergedCellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
            mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
            mergedCellRegion.CellFormat.Font.Height = 160
            ' One row per diameter, in the same order the Fill* methods use: currRow, currRow + 1,
            ' currRow + 2.
            SetHeaderCellValue(sheetOne.Rows(currRow).Cells(2), "355.6mm", CellBorderLineStyle.Thin)
            SetHeaderCellValue(sheetOne.Rows(currRow + 1).Cells(2), "457.0mm", CellBorderLineStyle.Thin)
            SetHeaderCellValue(sheetOne.Rows(currRow + 2).Cells(2), "610.0mm", CellBorderLineStyle.Thin)
            'Add Report Data here
            clsDBPreDrilling.RemoveDuplicatePilePreDrillRecords()
            ' Together with the pre-drill cleanup just above, this runs before each block's
            ' queries, so once per week.
            clsDBCleanOutBackfill.RemoveDuplicatePileNumberRecords()
            ' Arguments go in as (first day of the week, last day at 23:59:59), the same
            ' start-then-end order the monthly search uses.
            Dim dtPipeDeliveryToSite As DataTable = clsDBPipeTransaction.GetPipeDeliveryToSite(mdlDeclaration.g_guidWheatStoneLocation, dteWeekStart, dteWeekEnding)
            ' Every table for a block is loaded with the same week start and 23:59:59 end, so all
            ' sections cover the same days.
            Dim dtPileTestingReport As DataTable = clsDBPileTesting.GetPipeTestingReport(dteWeekStart, dteWeekEnding)
            Dim dtPileInstallationRecord As DataTable = clsDBPileInstallationRecord.GetPileInsalledInvoiceReport(dteWeekStart, dteWeekEnding)
            Dim dtPilePreDrilling As DataTable = clsDBPreDrilling.GetPilePredrilledInvoiceReport(dteWeekStart, dteWeekEnding)
            Dim dtPileCutOff As DataTable = clsDBPileCutOff.GetPileCutOffInvoiceReport(dteWeekStart, dteWeekEnding)
            Dim dtPileCleanOut As DataTable = clsDBCleanOutBackfill.GetPileCleanOutInvoiceReport(dteWeekStart, dteWeekEnding)

            ' Each section has its own Try, so one failing column is reported in a message box
            ' without stopping the others; rows it already wrote stay in the sheet.
            Try
                ' An empty table leaves the section's cells blank; the export loop still draws
                ' their borders.
                If dtPipeDeliveryToSite.Rows.Count > 0 Then
                    'Add Pile Delivery data here
                    FillPileDeliveredData(sheetOne, currRow, dtPipeDeliveryToSite)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Delivery. Please check the Driven Bands columns data. They may be empty.")
            End Try
            Try
                If dtPileInstallationRecord.Rows.Count > 0 Then
                    'Add Pile Installation data here
                    FillPilesInstalledData(sheetOne, currRow, dtPileInstallationRecord)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Installation. Please go to Pile Installation Record for this period and check the data of PileNumber column. It may be empty")
            End Try
            Try
                If dtPileTestingReport.Rows.Count > 0 Then
                    'Add Pile Testing data here
                    FillPileTestingData(sheetOne, currRow, dtPileTestingReport)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Testing.")
            End Try
            Try
                If dtPilePreDrilling.Rows.Count > 0 Then
                    'Add Pile Predrilled data here
                    FillPilePredrillData(sheetOne, currRow, dtPilePreDrilling)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Pre-Drill. Please check column Pre-Drill Length in Pre-Drill section. They may be empty")
            End Try
            Try
                If dtPileCutOff.Rows.Count > 0 Then
                    'Add Pile Cutoff data here
                    FillPileCutOffData(sheetOne, currRow, dtPileCutOff)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile CutOff. Please check column CutOff Length in Pile CutOff section. They may be empty")
            End Try
            Try
                If dtPileCleanOut.Rows.Count > 0 Then
                    'Add Pile Clean Out data here
                    FillPileCleanOutData(sheetOne, currRow, dtPileCleanOut)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Drilled Out. Please check column Drilled Out Length in Pile Clean Out section. They may be empty")
            End Try
            ' Takes back the + i added at the top and moves past the block's two extra rows; see
            ' the row trace above.
            currRow = currRow + 2 - i
        Next

        ' The grid layout step reads the selected tab, so the weekly column layout is applied only
        ' when the weekly tab is selected.
        LoadWorkbookToGrid(m_dataWorkbookWeekly, dgWeekly)
    End Sub

    ''' <summary>
    ''' Monthly search: the same steps as the weekly one with one block per calendar month, the
    ''' 21-column banner and monthly header, keeping the result in m_dataWorkbookMonthly and showing
    ''' it in dgMonthly.
    ''' </summary>
    Private Sub btnSearchMonthlyReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchMonthlyReport.Click

        m_dataWorkbookMonthly = New Workbook
        m_blnMonthlyFooterAdded = False
        Dim sheetOne As Worksheet = m_dataWorkbookMonthly.Worksheets.Add("Data Sheet")
        ' Builds text such as "3/2024" from the month list position (SelectedIndex + 1) and the
        ' year text; Date.Parse reads it under the current culture as the first day of that month.
        Dim strFromDate As String = cboFromMonth.SelectedIndex + 1 & "/" & cboFromYear.Text
        Dim strToDate As String = cboToMonth.SelectedIndex + 1 & "/" & cboToYear.Text
        Dim dteFromDate As Date = Date.Parse(strFromDate)
        Dim dteToDate As Date = Date.Parse(strToDate)
        ' Last day of the to-month, then 23:59:59 below; for February 2024 this gives 29 February
        ' 2024 23:59:59.
        dteToDate = dteToDate.AddMonths(1).AddDays(-1)
        dteToDate = dteToDate.AddMinutes(59)
        dteToDate = dteToDate.AddSeconds(59)
        dteToDate = dteToDate.AddHours(23)
        m_strTitle = "PILE DELIVERY TO SITE AND INSTALLATION SUMMARY"
        CreateReportBanner(sheetOne, 20, m_strTitle)
        CreateReportHeader(sheetOne, 6)
        ' DateDiff with Month ignores the day, so January to March gives 2 and the loop covers
        ' three months.
        Dim total As Integer = CInt(DateDiff(DateInterval.Month, dteFromDate, dteToDate))
        Dim currRow As Integer = 9
        For i As Integer = 0 To total
            ' Month i counted from the first day of the from-month.
            Dim dteFromMonth As Date = dteFromDate.AddMonths(i)
            Dim dteToMonth As Date = dteFromMonth.AddMonths(i)
            ' Reparsing the "MM/yyyy" text gives the first of the month; one month on and one day
            ' back is its last day, e.g. April 2024 gives 30 April, then 23:59:59 is added.
            dteToMonth = DateTime.Parse(dteFromMonth.ToString("MM/yyyy")).AddMonths(1).AddDays(-1)
            dteToMonth = dteToMonth.AddMinutes(59)
            dteToMonth = dteToMonth.AddSeconds(59)
            dteToMonth = dteToMonth.AddHours(23)
            ' Same row arithmetic as the weekly search: block i starts at row 9 + 3i.
            currRow = currRow + i
            Dim totalRow As Integer = currRow + 2
            Dim mergedCellRegion As WorksheetMergedCellsRegion = sheetOne.MergedCellsRegions.Add(currRow, 0, totalRow, 0)
            mergedCellRegion.Value = (i + 1).ToString
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)

            mergedCellRegion = sheetOne.MergedCellsRegions.Add(currRow, 1, totalRow, 1)
            ' Column 1 shows the month, e.g. Mar-2024, where the weekly sheet shows a week-end
            ' date.
            mergedCellRegion.Value = dteFromMonth.ToString("MMM-yyyy")
            SetCellRegionFormatting(mergedCellRegion, CellBorderLineStyle.Thin)
            mergedCellRegion.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
            mergedCellRegion.CellFormat.Alignment = HorizontalCellAlignment.Left
            mergedCellRegion.CellFormat.Font.Height = 160
            SetHeaderCellValue(sheetOne.Rows(currRow).Cells(2), "355.6mm", CellBorderLineStyle.Thin)
            SetHeaderCellValue(sheetOne.Rows(currRow + 1).Cells(2), "457.0mm", CellBorderLineStyle.Thin)
            SetHeaderCellValue(sheetOne.Rows(currRow + 2).Cells(2), "610.0mm", CellBorderLineStyle.Thin)

            'Add Report Data here
            clsDBPreDrilling.RemoveDuplicatePilePreDrillRecords()
            clsDBCleanOutBackfill.RemoveDuplicatePileNumberRecords()
            ' Each month's tables are loaded from its first day at midnight to its last day at
            ' 23:59:59.
            Dim dtPipeDeliveryToSite As DataTable = clsDBPipeTransaction.GetPipeDeliveryToSite(mdlDeclaration.g_guidWheatStoneLocation, dteFromMonth, dteToMonth)
            Dim dtPileTestingReport As DataTable = clsDBPileTesting.GetPipeTestingReport(dteFromMonth, dteToMonth)
            Dim dtPileInstallationRecord As DataTable = clsDBPileInstallationRecord.GetPileInsalledInvoiceReport(dteFromMonth, dteToMonth)
            Dim dtPilePreDrilling As DataTable = clsDBPreDrilling.GetPilePredrilledInvoiceReport(dteFromMonth, dteToMonth)
            Dim dtPileCutOff As DataTable = clsDBPileCutOff.GetPileCutOffInvoiceReport(dteFromMonth, dteToMonth)
            Dim dtPileCleanOut As DataTable = clsDBCleanOutBackfill.GetPileCleanOutInvoiceReport(dteFromMonth, dteToMonth)

            Try
                If dtPipeDeliveryToSite.Rows.Count > 0 Then
                    'Add Pile Delivery data here
                    FillPileDeliveredData(sheetOne, currRow, dtPipeDeliveryToSite)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Delivery. Please check the Driven Bands columns data. They may be empty.")
            End Try
            Try
                If dtPileInstallationRecord.Rows.Count > 0 Then
                    'Add Pile Installation data here
                    FillPilesInstalledData(sheetOne, currRow, dtPileInstallationRecord)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Installation. Please go to Pile Installation Record for this period and check the data of PileNumber column. It may be empty")
            End Try
            Try
                If dtPileTestingReport.Rows.Count > 0 Then
                    'Add Pile Testing data here
                    FillPileTestingData(sheetOne, currRow, dtPileTestingReport)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Testing.")
            End Try
            Try
                If dtPilePreDrilling.Rows.Count > 0 Then
                    'Add Pile Predrilled data here
                    FillPilePredrillData(sheetOne, currRow, dtPilePreDrilling)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Pre-Drill. Please check column Pre-Drill Length in Pre-Drill section. They may be empty")
            End Try
            Try
                If dtPileCutOff.Rows.Count > 0 Then
                    'Add Pile Cutoff data here
                    FillPileCutOffData(sheetOne, currRow, dtPileCutOff)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile CutOff. Please check column CutOff Length in Pile CutOff section. They may be empty")
            End Try
            Try
                If dtPileCleanOut.Rows.Count > 0 Then
                    'Add Pile Clean Out data here
                    FillPileCleanOutData(sheetOne, currRow, dtPileCleanOut)
                End If
            Catch ex As Exception
                MessageBox.Show("Error in counting Pile Drilled Out. Please check column Drilled Out Length in Pile Clean Out section. They may be empty")
            End Try
            ' Takes back the + i from the top of the loop and moves past the block, so the next
            ' block starts three rows lower.
            currRow = currRow + 2 - i
        Next

        ' Same copy-to-grid path as the weekly search; the column layout again follows the
        ' selected tab.
        LoadWorkbookToGrid(m_dataWorkbookMonthly, dgMonthly)
    End Sub

    ''' <summary>
    ''' Snaps a picked start date to GetLastDayOfWeek of that date, matching the value the form
    ''' presets on load.
    ''' </summary>
    Private Sub dtpStartDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStartDate.CloseUp
        dtpStartDate.Value = clsGeneralMethods.GetLastDayOfWeek(dtpStartDate.Value)
    End Sub

    ''' <summary>
    ''' Same snapping for the end date; the weekly search counts weeks between these two values.
    ''' </summary>
    Private Sub dtpEndDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEndDate.CloseUp
        dtpEndDate.Value = clsGeneralMethods.GetLastDayOfWeek(dtpEndDate.Value)
    End Sub

#Region "Load report to grid"

    ''' <summary>
    ''' Copies the first worksheet into a DataTable for the grid. It adds one column per cell on row
    ''' 6, the header group row that CreateReportBanner writes for every column; columns added with
    ''' an empty name get default names such as Column1. Rows are copied from row 8, the unit
    ''' labels, to the last row, each value placed by its ColumnIndex. When Rows.Count is 5 or less
    ''' nothing is loaded and the grid keeps its old data.
    ''' </summary>
    Private Sub LoadWorkbookToGrid(ByVal wb As Workbook, ByVal gridView As UltraGrid)
        Dim dt As New DataTable
        Dim columnCount As Integer = 0
        If wb.Worksheets(0).Rows.Count > 5 Then
            ' The number of cells found here sets the array size used for every row below.
            For Each cell As WorksheetCell In wb.Worksheets(0).Rows(6).Cells
                dt.Columns.Add("")
                columnCount = columnCount + 1
            Next

            For startRowIndex As Integer = 8 To wb.Worksheets(0).Rows.Count - 1
                Dim row = wb.Worksheets(0).Rows(startRowIndex)
                Dim objectArray(columnCount - 1) As Object
                For Each cell As WorksheetCell In row.Cells
                    objectArray(cell.ColumnIndex) = cell.Value
                Next
                dt.Rows.Add(objectArray)
            Next
            ' Binding must come before the layout step, which reaches grid columns by index.
            gridView.DataSource = dt
            ' The selected tab decides which column layout is applied.
            If tabMain.SelectedTab.Name = "tpWeekly" Then
                FormatGrid4WeeklyReport(gridView, dt)
            ElseIf tabMain.SelectedTab.Name = "tpMonthly" Then
                FormatGrid4MonthlyReport(gridView, dt)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Weekly grid layout over 19 columns: a two-level header built with
    ''' clsGeneralMethods.MergeHeader4Grid, followed by a position for every data column. Captions
    ''' and positions repeat the sheet's header rows, so the grid reads like the exported sheet.
    ''' </summary>
    Private Sub FormatGrid4WeeklyReport(ByVal dgView As UltraGrid, ByVal dtReport As DataTable)
        Dim l_ColLayoutInfo As RowLayoutColumnInfo
        Dim l_Band As UltraGridBand

        l_Band = dgView.DisplayLayout.Bands(0)
        ' ColumnLayout lets each column's RowLayoutColumnInfo set its position and span, which the
        ' loop at the end relies on.
        l_Band.RowLayoutStyle = RowLayoutStyle.ColumnLayout

        Dim lastCol As Integer = dtReport.Columns.Count - 1
        ' Positions follow the 19-column weekly sheet: extensions 13-16, Trimmed 17, Drill Out 18.
        ' Keep them in step with CreateReportHeader4Weekly.
        clsGeneralMethods.MergeHeader4Grid(l_Band, "  ", 0, 3, 0, 1)
        ' Group positions follow the weekly sheet: delivery 3-5, installed and pre-drill 6-7,
        ' testing 8-12, extensions 13-16, trimmed and drill-out 17-18.
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILES DELIVERED TO JOB SITE", 3, 3, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "   ", 6, 2, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILE TESTING", 8, 5, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILE EXTENSIONS", 13, 4, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "     ", 17, 2, 0, 1)

        'header detail:
        clsGeneralMethods.MergeHeader4Grid(l_Band, " ", 0, 3, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "W Bands", 3, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "W/O Bands", 4, 1, 0, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Total", 5, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Piles Installed", 6, 1, 0, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Pre-Drill", 7, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Indicator", 8, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PDA", 9, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Compressive", 10, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Tensile", 11, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Lateral", 12, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "5.0M ", 13, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, " 5.0M", 14, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "<5.0M ", 15, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, " <5.0M", 16, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Piles Trimmed", 17, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Drill Out", 18, 1, 1, 2)

        ' The following loop iterates though every column 
        ' of the row layout
        Dim TempColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
        ' Each DataTable column goes to x = its index, starting at y 1 with a span of 2, and its
        ' header is centred on the same green as the sheet's diameter labels.
        For idx As Integer = 0 To dtReport.Columns.Count - 1
            TempColumn = l_Band.Columns(idx)

            l_ColLayoutInfo = TempColumn.RowLayoutColumnInfo
            l_ColLayoutInfo.OriginX = idx
            l_ColLayoutInfo.SpanX = 1
            l_ColLayoutInfo.OriginY = 1
            l_ColLayoutInfo.SpanY = 2
            TempColumn.Header.Appearance.TextHAlign = HAlign.Center
            TempColumn.Header.Appearance.BackColor = Color.FromArgb(196, 215, 155)
        Next
    End Sub
    ''' <summary>
    ''' Monthly grid layout: the same steps as the weekly one over 21 columns, with extensions at
    ''' 13-18 and trimmed and drill-out at 19-20, matching CreateReportHeader.
    ''' </summary>
    Private Sub FormatGrid4MonthlyReport(ByVal dgView As UltraGrid, ByVal dtReport As DataTable)
        Dim l_ColLayoutInfo As RowLayoutColumnInfo
        Dim l_Band As UltraGridBand

        l_Band = dgView.DisplayLayout.Bands(0)
        l_Band.RowLayoutStyle = RowLayoutStyle.ColumnLayout

        Dim lastCol As Integer = dtReport.Columns.Count - 1
        clsGeneralMethods.MergeHeader4Grid(l_Band, "  ", 0, 3, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILES DELIVERED TO JOB SITE", 3, 3, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "   ", 6, 2, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILE TESTING", 8, 5, 0, 1)
        ' Six columns, for the three extension pairs including 9.0M.
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PILE EXTENSIONS", 13, 6, 0, 1)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "     ", 19, 2, 0, 1)

        'header detail:
        clsGeneralMethods.MergeHeader4Grid(l_Band, " ", 0, 3, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "W Bands", 3, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "W/O Bands", 4, 1, 0, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Total", 5, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Piles Installed", 6, 1, 0, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Pre-Drill", 7, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Indicator", 8, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "PDA", 9, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Compressive", 10, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Tensile", 11, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Lateral", 12, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "5.0M ", 13, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, " 5.0M", 14, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, " 9.0M", 15, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "9.0M", 16, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "<5.0M ", 17, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, " <5.0M", 18, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Piles Trimmed", 19, 1, 1, 2)
        clsGeneralMethods.MergeHeader4Grid(l_Band, "Drill Out", 20, 1, 1, 2)

        ' The following loop iterates though every column 
        ' of the row layout
        Dim TempColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
        ' Same per-column placement as in the weekly grid.
        For idx As Integer = 0 To dtReport.Columns.Count - 1
            TempColumn = l_Band.Columns(idx)

            l_ColLayoutInfo = TempColumn.RowLayoutColumnInfo
            l_ColLayoutInfo.OriginX = idx
            l_ColLayoutInfo.SpanX = 1
            l_ColLayoutInfo.OriginY = 1
            l_ColLayoutInfo.SpanY = 2
            TempColumn.Header.Appearance.TextHAlign = HAlign.Center
            TempColumn.Header.Appearance.BackColor = Color.FromArgb(196, 215, 155)
        Next

    End Sub
#End Region


End Class

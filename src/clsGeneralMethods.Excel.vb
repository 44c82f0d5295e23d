' The Excel members of clsGeneralMethods: reading an import workbook into a DataSet (through NPOI), the cell
' formats of the report worksheets (Infragistics.Documents.Excel), the week dates of the invoice report and the
' merged group headers of the report grids.
Imports System.IO
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid

Partial Module clsGeneralMethods

#Region "Excel import"
    ''' <summary>
    ''' Reads an .xls or .xlsx workbook into one table per worksheet, in sheet order, named after the sheet.
    ''' The first row names the columns (a blank or repeated name becomes "F" and the column number); each row
    ''' below it, down to the last row holding a value, becomes a row of text columns, DBNull where a cell is
    ''' empty. Numbers are written in the current culture, dates as short dates (with the time if they have one).
    ''' </summary>
    Public Function ReadExcelIntoDataset(ByVal strFileName As String) As DataSet
        Dim ds As New DataSet
        Using stream As Stream = File.OpenRead(strFileName)
            Dim book As NPOI.SS.UserModel.IWorkbook = NPOI.SS.UserModel.WorkbookFactory.Create(stream)
            For intSheet As Integer = 0 To book.NumberOfSheets - 1
                Dim sheet As NPOI.SS.UserModel.ISheet = book.GetSheetAt(intSheet)
                Dim dt As DataTable = ds.Tables.Add(sheet.SheetName)
                Dim lstRows As New List(Of String())
                Dim intLastRow As Integer = -1
                Dim intLastCol As Integer = -1
                For r As Integer = 0 To sheet.LastRowNum
                    Dim row As NPOI.SS.UserModel.IRow = sheet.GetRow(r)
                    Dim astrValues(If(row Is Nothing, 0, Math.Max(row.LastCellNum, 0))) As String
                    If row IsNot Nothing Then
                        For Each cell As NPOI.SS.UserModel.ICell In row.Cells
                            astrValues(cell.ColumnIndex) = ExcelCellText(cell)
                            If astrValues(cell.ColumnIndex) IsNot Nothing Then
                                intLastRow = r
                                intLastCol = Math.Max(intLastCol, cell.ColumnIndex)
                            End If
                        Next
                    End If
                    lstRows.Add(astrValues)
                Next
                For c As Integer = 0 To intLastCol
                    Dim strName As String = If(c < lstRows(0).Length, lstRows(0)(c), Nothing)
                    If String.IsNullOrEmpty(strName) OrElse dt.Columns.Contains(strName) Then strName = "F" & (c + 1)
                    dt.Columns.Add(strName, GetType(String))
                Next
                For r As Integer = 1 To intLastRow
                    Dim aobjItems(intLastCol) As Object
                    Array.Copy(lstRows(r), aobjItems, Math.Min(lstRows(r).Length, intLastCol + 1))
                    dt.Rows.Add(aobjItems)
                Next
            Next
        End Using
        Return ds
    End Function

    ' The text a cell shows as a value (a formula gives its last result); Nothing when it holds none.
    Private Function ExcelCellText(ByVal cell As NPOI.SS.UserModel.ICell) As String
        Dim type As NPOI.SS.UserModel.CellType = cell.CellType
        If type = NPOI.SS.UserModel.CellType.Formula Then type = cell.CachedFormulaResultType
        Select Case type
            Case NPOI.SS.UserModel.CellType.String
                If cell.StringCellValue <> "" Then Return cell.StringCellValue
            Case NPOI.SS.UserModel.CellType.Numeric
                If NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(cell) Then
                    Dim dteValue As Date = CDate(cell.DateCellValue)
                    Return If(dteValue.TimeOfDay = TimeSpan.Zero, dteValue.ToShortDateString(), dteValue.ToString())
                End If
                Return cell.NumericCellValue.ToString()
            Case NPOI.SS.UserModel.CellType.Boolean
                Return cell.BooleanCellValue.ToString()
        End Select
        Return Nothing
    End Function
#End Region

#Region "Excel report cells"
    ''' <summary>
    ''' The column index of the first cell in the row whose text is strCaption, in any case (report captions are
    ''' often written upper-cased); -1 when there is none.
    ''' </summary>
    Public Function GetExcelCellIndex(ByVal row As WorksheetRow, ByVal strCaption As String) As Integer
        For Each cell As WorksheetCell In row.Cells
            If String.Equals(Convert.ToString(cell.Value), strCaption, StringComparison.CurrentCultureIgnoreCase) Then Return cell.ColumnIndex
        Next
        Return -1
    End Function

    Public Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object)
        cell.Value = value
        cell.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        cell.CellFormat.VerticalAlignment = VerticalCellAlignment.Top
        cell.CellFormat.Alignment = HorizontalCellAlignment.Center
        cell.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub

    Public Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle)
        SetHeaderCellValue(cell, value)
        cell.CellFormat.TopBorderStyle = cellBorderStyle
        cell.CellFormat.BottomBorderStyle = cellBorderStyle
        cell.CellFormat.LeftBorderStyle = cellBorderStyle
        cell.CellFormat.RightBorderStyle = cellBorderStyle
    End Sub

    ''' <summary>A caption cell with borders, bold 9 pt (180 twips) text and a solid fill.</summary>
    Public Sub SetHeaderCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle, ByVal cellColor As Color)
        SetHeaderCellValue(cell, value, cellBorderStyle)
        cell.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        cell.CellFormat.Font.Height = 180
        cell.CellFormat.Fill = CellFill.CreateSolidFill(cellColor)
    End Sub

    ''' <summary>A data cell: the value as given, centred and wrapped, with grey borders of the given style.</summary>
    Public Sub SetCellValue(ByVal cell As WorksheetCell, ByVal value As Object, ByVal cellBorderStyle As CellBorderLineStyle)
        cell.Value = value
        SetCellFormatting(cell, cellBorderStyle)
    End Sub

    ''' <summary>The format of SetCellValue without touching the value.</summary>
    Public Sub SetCellFormatting(ByVal cell As WorksheetCell, ByVal cellBorderStyle As CellBorderLineStyle)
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

    Public Sub SetCellRegionFormatting(ByVal region As WorksheetMergedCellsRegion, ByVal cellBorderStyle As CellBorderLineStyle)
        region.CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
        region.CellFormat.VerticalAlignment = VerticalCellAlignment.Center
        region.CellFormat.Alignment = HorizontalCellAlignment.Center
        region.CellFormat.TopBorderStyle = cellBorderStyle
        region.CellFormat.BottomBorderStyle = cellBorderStyle
        region.CellFormat.LeftBorderStyle = cellBorderStyle
        region.CellFormat.RightBorderStyle = cellBorderStyle
        region.CellFormat.WrapText = ExcelDefaultableBoolean.True
    End Sub

    Public Sub SetCellRegionFormatting(ByVal region As WorksheetMergedCellsRegion, ByVal cellBorderStyle As CellBorderLineStyle, ByVal cellColor As Color)
        SetCellRegionFormatting(region, cellBorderStyle)
        region.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
        region.CellFormat.Font.Height = 180
        region.CellFormat.Fill = CellFill.CreateSolidFill(cellColor)
    End Sub
#End Region

#Region "Report weeks"
    ' Weeks run from Sunday to Saturday, as DateDiff(DateInterval.WeekOfYear, ...) counts them.

    ''' <summary>The Saturday ending the week of the date, at midnight.</summary>
    Public Function GetLastDayOfWeek(ByVal dteDate As Date) As Date
        Return dteDate.Date.AddDays(DayOfWeek.Saturday - dteDate.DayOfWeek)
    End Function

    ''' <summary>The Sunday starting the week of the date, at midnight.</summary>
    Public Function GetFirstDayOfWeek(ByVal dteDate As Date) As Date
        Return dteDate.Date.AddDays(DayOfWeek.Sunday - dteDate.DayOfWeek)
    End Function
#End Region

#Region "Grid group headers"
    ''' <summary>
    ''' Puts a header with the caption over the band's columns intOriginX to intOriginX + intSpanX - 1, at layout
    ''' row intOriginY. The caption is the group's key: calling again with it moves that header. A header lies
    ''' under a wider one (or an equally wide one on a higher row) that covers its columns, so callers can give
    ''' a top row of headers and then a row of details.
    ''' </summary>
    Public Sub MergeHeader4Grid(ByVal band As UltraGridBand, ByVal strCaption As String, ByVal intOriginX As Integer, ByVal intSpanX As Integer, Optional ByVal intOriginY As Integer = 0, Optional ByVal intSpanY As Integer = 1)
        Dim group As UltraGridGroup = band.Groups.FirstOrDefault(Function(g) g.Key = strCaption)
        If group Is Nothing Then group = band.Groups.Add(strCaption, strCaption)
        group.RowLayoutGroupInfo.OriginX = intOriginX
        group.RowLayoutGroupInfo.SpanX = intSpanX
        group.RowLayoutGroupInfo.OriginY = intOriginY
        group.RowLayoutGroupInfo.SpanY = intSpanY
        For Each g As UltraGridGroup In band.Groups
            g.RowLayoutGroupInfo.ParentGroup = HeaderGroupOver(band, g.RowLayoutGroupInfo.OriginX, g.RowLayoutGroupInfo.SpanX, g)
        Next
        For i As Integer = intOriginX To Math.Min(intOriginX + intSpanX, band.Columns.Count) - 1
            band.Columns(i).RowLayoutColumnInfo.ParentGroup = HeaderGroupOver(band, i, 1, Nothing)
        Next
    End Sub

    ' The innermost group over columns intX to intX + intSpan - 1 that lies outside inner (wider, or as wide and higher).
    Private Function HeaderGroupOver(ByVal band As UltraGridBand, ByVal intX As Integer, ByVal intSpan As Integer, ByVal inner As UltraGridGroup) As UltraGridGroup
        Return band.Groups.Where(Function(g) g IsNot inner AndAlso g.RowLayoutGroupInfo.OriginX <= intX AndAlso
                                     g.RowLayoutGroupInfo.OriginX + g.RowLayoutGroupInfo.SpanX >= intX + intSpan AndAlso
                                     (inner Is Nothing OrElse g.RowLayoutGroupInfo.SpanX > intSpan OrElse g.RowLayoutGroupInfo.OriginY < inner.RowLayoutGroupInfo.OriginY)) _
                          .OrderBy(Function(g) g.RowLayoutGroupInfo.SpanX).ThenByDescending(Function(g) g.RowLayoutGroupInfo.OriginY).FirstOrDefault()
    End Function
#End Region

End Module

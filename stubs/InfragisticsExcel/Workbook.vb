' Stands in for Infragistics.Documents.Excel (Workbook): the workbook is kept in memory, and reading and writing
' .xls / .xlsx files is handed on to NPOI.
Imports System.Drawing
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

Namespace Infragistics.Documents.Excel
    Public Class WorksheetCollection
        Friend ReadOnly Items As New List(Of Worksheet)
        ''' <summary>
        ''' A name already in the workbook is not checked here, so a second sheet with that name is
        ''' added. Infragistics throws an ArgumentException instead. The name indexer then finds
        ''' only the first of them, and on Save both sheets write into the one NPOI sheet that
        ''' GetSheet returns.
        ''' </summary>
        Public Function Add(name As String) As Worksheet
            Dim sheet As New Worksheet(name)
            Items.Add(sheet)
            Return sheet
        End Function
        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return Items(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Worksheet
            Get
                Dim sheet = Items.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
                If sheet Is Nothing Then Throw New KeyNotFoundException("The workbook has no worksheet named '" & name & "'.")
                Return sheet
            End Get
        End Property
    End Class

    Public Class Workbook
        Private m_format As WorkbookFormat = WorkbookFormat.Excel97To2003
        ' The file Load read. Save writes over a fresh copy of it, so formats the file had stay.
        Private m_source As Byte()
        Public ReadOnly Property Worksheets As New WorksheetCollection
        Public ReadOnly Property Styles As New WorkbookStyleCollection

        ''' <summary>Excel97To2003 saves .xls, Excel2007 saves .xlsx.</summary>
        Public Sub SetCurrentFormat(format As WorkbookFormat)
            m_format = format
        End Sub

        Public Shared Function Load(fileName As String) As Workbook
            Using stream = File.OpenRead(fileName)
                Return Load(stream)
            End Using
        End Function

        ''' <summary>Reads an .xls or .xlsx workbook: its sheets, cell values and merged regions.</summary>
        Public Shared Function Load(stream As Stream) As Workbook
            Dim copy As New MemoryStream
            stream.CopyTo(copy)
            Dim book As New Workbook With {.m_source = copy.ToArray()}
            Dim wb = WorkbookFactory.Create(New MemoryStream(book.m_source))
            book.m_format = If(TypeOf wb Is HSSFWorkbook, WorkbookFormat.Excel97To2003, WorkbookFormat.Excel2007)
            For i = 0 To wb.NumberOfSheets - 1
                Dim sheet = wb.GetSheetAt(i)
                Dim ws = book.Worksheets.Add(sheet.SheetName)
                For Each row As IRow In sheet
                    Dim wsRow = ws.Rows(row.RowNum)
                    For Each c In row.Cells
                        wsRow.Cells(c.ColumnIndex).Load(CellValue(c), If(c.CellType = CellType.Formula, c.CellFormula, Nothing))
                    Next
                Next
                For Each r In sheet.MergedRegions
                    ws.MergedCellsRegions.Add(r.FirstRow, r.FirstColumn, r.LastRow, r.LastColumn)
                Next
            Next
            Return book
        End Function

        Private Shared Function CellValue(c As ICell) As Object
            Select Case If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                Case CellType.Numeric : Return If(DateUtil.IsCellDateFormatted(c), CObj(c.DateCellValue), c.NumericCellValue)
                Case CellType.String : Return c.StringCellValue
                Case CellType.Boolean : Return c.BooleanCellValue
            End Select
            ' Blank cells and error cells both load as Nothing here. Infragistics gives an
            ' ErrorValue for a cell that holds an error.
            Return Nothing
        End Function

        Public Sub Save(fileName As String)
            Using stream = File.Create(fileName)
                Save(stream)
            End Using
        End Sub

        Public Sub Save(stream As Stream)
            Dim xls = m_format = WorkbookFormat.Excel97To2003
            Dim wb As IWorkbook = If(m_source Is Nothing, Nothing, WorkbookFactory.Create(New MemoryStream(m_source)))
            ' A loaded file saved in the other format starts a new file: its values and formulas are written, its formats are not.
            Dim fresh = wb Is Nothing OrElse (TypeOf wb Is HSSFWorkbook) <> xls
            If fresh Then wb = If(xls, CType(New HSSFWorkbook, IWorkbook), New XSSFWorkbook)
            Call New WorkbookWriter(wb, fresh).Write(Me)
            wb.Write(stream, True)
        End Sub
    End Class

    ' Writes the in-memory workbook into an NPOI workbook. Equal formats share one cell style and equal fonts one font.
    Friend Class WorkbookWriter
        Private ReadOnly m_book As IWorkbook
        Private ReadOnly m_fresh As Boolean
        Private ReadOnly m_styles As New Dictionary(Of String, ICellStyle)
        Private ReadOnly m_fonts As New Dictionary(Of String, IFont)
        Private ReadOnly m_formulas As New List(Of ICell)
        Private Shared ReadOnly HAlign() As HorizontalAlignment = {HorizontalAlignment.General, HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right}
        Private Shared ReadOnly VAlign() As VerticalAlignment = {VerticalAlignment.Bottom, VerticalAlignment.Top, VerticalAlignment.Center, VerticalAlignment.Bottom}
        Private Shared ReadOnly Border() As BorderStyle = {BorderStyle.None, BorderStyle.None, BorderStyle.Thin, BorderStyle.Dotted}
        Private Shared ReadOnly Unset As String = New WorksheetCellFormat().ToString()

        Friend Sub New(book As IWorkbook, fresh As Boolean)
            m_book = book
            m_fresh = fresh
        End Sub

        Friend Sub Write(workbook As Workbook)
            ApplyFont(m_book.GetFontAt(0), workbook.Styles.NormalStyle.StyleFormat.Font)
            For Each ws In workbook.Worksheets.Items
                Dim sheet = If(m_book.GetSheet(ws.Name), m_book.CreateSheet(ws.Name))
                Dim regions = ws.MergedCellsRegions.Items
                For i = sheet.NumMergedRegions - 1 To 0 Step -1
                    sheet.RemoveMergedRegion(i)
                Next
                For Each g In regions
                    If g.LastRow > g.FirstRow OrElse g.LastColumn > g.FirstColumn Then sheet.AddMergedRegion(New CellRangeAddress(g.FirstRow, g.LastRow, g.FirstColumn, g.LastColumn))
                    For r = g.FirstRow To g.LastRow
                        For c = g.FirstColumn To g.LastColumn
                            Dim row As WorksheetRow = Nothing, cell As WorksheetCell = Nothing
                            If ws.Rows.Items.TryGetValue(r, row) Then row.Cells.Items.TryGetValue(c, cell)
                            WriteCell(sheet, r, c, cell, g)
                        Next
                    Next
                Next
                For Each row In ws.Rows.Items.Values
                    If row.Height >= 0 Then RowOf(sheet, row.Index).Height = CShort(row.Height)
                    For Each cell In row.Cells.Items.Values
                        If Not regions.Any(Function(g) g.Contains(row.Index, cell.ColumnIndex)) Then WriteCell(sheet, row.Index, cell.ColumnIndex, cell, Nothing)
                    Next
                Next
                For Each col In ws.Columns.Items
                    If col.Value.Width >= 0 Then sheet.SetColumnWidth(col.Key, col.Value.Width)
                Next
                If ws.DefaultColumnWidth >= 0 Then sheet.DefaultColumnWidth = ws.DefaultColumnWidth / 256
                If ws.DisplayOptions.PanesAreFrozen Then sheet.CreateFreezePane(ws.DisplayOptions.FrozenPaneSettings.FrozenColumns, ws.DisplayOptions.FrozenPaneSettings.FrozenRows)
                sheet.ForceFormulaRecalculation = True
            Next
            ' Stores each formula's result too, for readers that do not calculate; one NPOI cannot work out is left to Excel.
            Dim evaluator = m_book.GetCreationHelper().CreateFormulaEvaluator()
            For Each cell In m_formulas
                Try
                    evaluator.EvaluateFormulaCell(cell)
                Catch ex As Exception
                End Try
            Next
        End Sub

        Private Shared Function RowOf(sheet As ISheet, index As Integer) As IRow
            Return If(sheet.GetRow(index), sheet.CreateRow(index))
        End Function

        ' A cell gets content where the program set it (or all cells, in a new file), and a style where a format applies to it.
        Private Sub WriteCell(sheet As ISheet, r As Integer, c As Integer, cell As WorksheetCell, region As WorksheetMergedCellsRegion)
            Dim row = RowOf(sheet, r)
            Dim target = If(row.GetCell(c), row.CreateCell(c))
            Dim formats As New List(Of WorksheetCellFormat)
            If cell IsNot Nothing AndAlso (cell.Assigned OrElse m_fresh) Then
                Dim v = cell.Value
                If cell.Formula IsNot Nothing Then
                    target.SetCellFormula(cell.Formula)
                    m_formulas.Add(target)
                Else
                    Select Case Convert.GetTypeCode(v)
                        Case TypeCode.Empty, TypeCode.DBNull : target.SetBlank()
                        Case TypeCode.Boolean : target.SetCellValue(CBool(v))
                        Case TypeCode.DateTime
                            target.SetCellValue(CDate(v))
                            formats.Add(New WorksheetCellFormat With {.FormatString = If(CDate(v).TimeOfDay = TimeSpan.Zero, "m/d/yy", "m/d/yy h:mm")})
                        Case TypeCode.SByte To TypeCode.Decimal : target.SetCellValue(CDbl(v))
                        Case Else : target.SetCellValue(v.ToString())
                    End Select
                End If
            End If
            If region IsNot Nothing Then formats.Add(region.CellFormat)
            If cell IsNot Nothing AndAlso cell.Format IsNot Nothing Then formats.Add(cell.Format)
            formats.RemoveAll(Function(f) f.ToString() = Unset)
            If formats.Count > 0 Then target.CellStyle = StyleFor(target.CellStyle, formats)
        End Sub

        ' The cell's own style with the formats laid over it in order, later ones winning.
        Private Function StyleFor(base As ICellStyle, formats As List(Of WorksheetCellFormat)) As ICellStyle
            Dim key = base.Index & "|" & String.Join("|", formats)
            Dim st As ICellStyle = Nothing
            If m_styles.TryGetValue(key, st) Then Return st
            st = m_book.CreateCellStyle()
            st.CloneStyleFrom(base)
            Dim unsetFont = New WorkbookFont().ToString()
            If formats.Any(Function(f) f.Font.ToString() <> unsetFont) Then
                Dim fontKey = base.FontIndex & "|" & String.Join("|", formats.Select(Function(f) f.Font))
                Dim font As IFont = Nothing
                If Not m_fonts.TryGetValue(fontKey, font) Then
                    font = m_book.CreateFont()
                    font.CloneStyleFrom(base.GetFont(m_book))
                    For Each f In formats
                        ApplyFont(font, f.Font)
                    Next
                    m_fonts(fontKey) = font
                End If
                st.SetFont(font)
            End If
            For Each f In formats
                If f.Alignment <> HorizontalCellAlignment.Default Then st.Alignment = HAlign(f.Alignment)
                If f.VerticalAlignment <> VerticalCellAlignment.Default Then st.VerticalAlignment = VAlign(f.VerticalAlignment)
                If f.TopBorderStyle <> CellBorderLineStyle.Default Then st.BorderTop = Border(f.TopBorderStyle)
                If f.BottomBorderStyle <> CellBorderLineStyle.Default Then st.BorderBottom = Border(f.BottomBorderStyle)
                If f.LeftBorderStyle <> CellBorderLineStyle.Default Then st.BorderLeft = Border(f.LeftBorderStyle)
                If f.RightBorderStyle <> CellBorderLineStyle.Default Then st.BorderRight = Border(f.RightBorderStyle)
                If f.TopBorderColorInfo IsNot Nothing Then Paint(st, "TopBorderColor", f.TopBorderColorInfo.Color)
                If f.BottomBorderColorInfo IsNot Nothing Then Paint(st, "BottomBorderColor", f.BottomBorderColorInfo.Color)
                If f.LeftBorderColorInfo IsNot Nothing Then Paint(st, "LeftBorderColor", f.LeftBorderColorInfo.Color)
                If f.RightBorderColorInfo IsNot Nothing Then Paint(st, "RightBorderColor", f.RightBorderColorInfo.Color)
                If f.Fill IsNot Nothing Then
                    st.FillPattern = FillPattern.SolidForeground
                    Paint(st, "FillForegroundColor", f.Fill.Color)
                End If
                If f.ShrinkToFit <> ExcelDefaultableBoolean.Default Then st.ShrinkToFit = f.ShrinkToFit = ExcelDefaultableBoolean.True
                If f.WrapText <> ExcelDefaultableBoolean.Default Then st.WrapText = f.WrapText = ExcelDefaultableBoolean.True
                If f.FormatString IsNot Nothing Then st.DataFormat = m_book.CreateDataFormat().GetFormat(f.FormatString)
            Next
            m_styles(key) = st
            Return st
        End Function

        Private Sub ApplyFont(font As IFont, f As IWorkbookFont)
            If f.Name IsNot Nothing Then font.FontName = f.Name
            If f.Height > 0 Then font.FontHeight = f.Height
            If f.Bold <> ExcelDefaultableBoolean.Default Then font.IsBold = f.Bold = ExcelDefaultableBoolean.True
            If f.ColorInfo IsNot Nothing Then Paint(font, "Color", f.ColorInfo.Color)
        End Sub

        ' An .xls file holds colours as palette indexes (the nearest is taken), an .xlsx file as RGB.
        Private Sub Paint(target As Object, name As String, color As Color)
            If TypeOf m_book Is HSSFWorkbook Then
                CallByName(target, name, CallType.Let, DirectCast(m_book, HSSFWorkbook).GetCustomPalette().FindSimilarColor(color.R, color.G, color.B).Indexed)
            Else
                CallByName(target, "Set" & name, CallType.Method, New XSSFColor(New Byte() {color.R, color.G, color.B}))
            End If
        End Sub
    End Class
End Namespace

' Stands in for Infragistics.Documents.Excel: a worksheet in memory (rows, cells, columns, merged regions,
' frozen panes). Rows and cells come into being when first asked for; Workbook.Save writes them out.
Namespace Infragistics.Documents.Excel
    Public Class Worksheet
        Friend ReadOnly Name As String
        Public ReadOnly Property Rows As WorksheetRowCollection
        Public ReadOnly Property Columns As New WorksheetColumnCollection
        Public ReadOnly Property MergedCellsRegions As WorksheetMergedCellsRegionCollection
        Public ReadOnly Property DisplayOptions As New WorksheetDisplayOptions
        ''' <summary>In 256ths of a character width; -1 keeps Excel's default.</summary>
        Public Property DefaultColumnWidth As Integer = -1

        Friend Sub New(name As String)
            Me.Name = name
            Rows = New WorksheetRowCollection(Me)
            MergedCellsRegions = New WorksheetMergedCellsRegionCollection(Me)
        End Sub
    End Class

    Public Class WorksheetRowCollection
        Private ReadOnly m_sheet As Worksheet
        Friend ReadOnly Items As New SortedDictionary(Of Integer, WorksheetRow)
        Friend Sub New(sheet As Worksheet)
            m_sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As WorksheetRow
            Get
                If Not Items.ContainsKey(index) Then Items(index) = New WorksheetRow(m_sheet, index)
                Return Items(index)
            End Get
        End Property
        ''' <summary>The number of rows used so far (asked for, or read from a file).</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class

    Public Class WorksheetRow
        Friend ReadOnly Index As Integer
        Public ReadOnly Property Cells As WorksheetCellCollection
        ''' <summary>In twips; -1 keeps the default height.</summary>
        Public Property Height As Integer = -1
        Friend Sub New(sheet As Worksheet, index As Integer)
            Me.Index = index
            Cells = New WorksheetCellCollection(sheet, index)
        End Sub
    End Class

    Public Class WorksheetCellCollection
        Implements IEnumerable(Of WorksheetCell)
        Private ReadOnly m_sheet As Worksheet
        Private ReadOnly m_row As Integer
        Friend ReadOnly Items As New SortedDictionary(Of Integer, WorksheetCell)
        Friend Sub New(sheet As Worksheet, row As Integer)
            m_sheet = sheet
            m_row = row
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As WorksheetCell
            Get
                If Not Items.ContainsKey(index) Then Items(index) = New WorksheetCell(m_sheet, m_row, index)
                Return Items(index)
            End Get
        End Property
        ' Goes over the cells used so far, left to right.
        Public Function GetEnumerator() As IEnumerator(Of WorksheetCell) Implements IEnumerable(Of WorksheetCell).GetEnumerator
            Return Items.Values.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class WorksheetCell
        Private ReadOnly m_sheet As Worksheet
        Private m_value As Object
        Friend ReadOnly RowIndex As Integer
        Public ReadOnly Property ColumnIndex As Integer
        Friend Format As WorksheetCellFormat
        Friend Formula As String
        ' True once the program sets a value or formula; only such cells get their content written.
        Friend Assigned As Boolean

        Friend Sub New(sheet As Worksheet, row As Integer, column As Integer)
            m_sheet = sheet
            RowIndex = row
            ColumnIndex = column
        End Sub

        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(value As Object)
                m_value = value
                Formula = Nothing
                Assigned = True
            End Set
        End Property

        Friend Sub Load(value As Object, formula As String)
            m_value = value
            Me.Formula = formula
        End Sub

        Public ReadOnly Property CellFormat As IWorksheetCellFormat
            Get
                If Format Is Nothing Then Format = New WorksheetCellFormat
                Return Format
            End Get
        End Property

        ''' <summary>Takes a formula such as "=SUM(D10:D21)"; Excel shows its result.</summary>
        Public Sub ApplyFormula(formula As String)
            m_value = Nothing
            ' The formula text is stored without parsing, unlike Infragistics, which throws a
            ' FormulaParseException for a formula it cannot parse. Here a bad formula fails only
            ' during Save, when NPOI's SetCellFormula is handed the text.
            Me.Formula = If(formula.StartsWith("="), formula.Substring(1), formula)
            Assigned = True
        End Sub

        ''' <summary>The cell's address, e.g. "D10" (A1) or "R10C4" (R1C1), with "Sheet!" before it when asked.</summary>
        Public Overloads Function ToString(referenceMode As CellReferenceMode, includeWorksheetName As Boolean) As String
            Dim address = If(referenceMode = CellReferenceMode.A1, ColumnName(ColumnIndex) & (RowIndex + 1), "R" & (RowIndex + 1) & "C" & (ColumnIndex + 1))
            Return If(includeWorksheetName, "'" & m_sheet.Name.Replace("'", "''") & "'!" & address, address)
        End Function

        Private Shared Function ColumnName(index As Integer) As String
            Return If(index < 26, "", ColumnName(index \ 26 - 1)) & ChrW(65 + index Mod 26)
        End Function
    End Class

    Public Class WorksheetColumnCollection
        Friend ReadOnly Items As New SortedDictionary(Of Integer, WorksheetColumn)
        Default Public ReadOnly Property Item(index As Integer) As WorksheetColumn
            Get
                If Not Items.ContainsKey(index) Then Items(index) = New WorksheetColumn
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class WorksheetColumn
        ''' <summary>In 256ths of a character width; -1 keeps the default width.</summary>
        Public Property Width As Integer = -1
    End Class

    Public Class WorksheetMergedCellsRegion
        Private ReadOnly m_sheet As Worksheet
        Friend ReadOnly FirstRow, FirstColumn, LastRow, LastColumn As Integer
        ''' <summary>Applies to every cell of the region; a format set on a cell itself wins over it.</summary>
        Public ReadOnly Property CellFormat As IWorksheetCellFormat = New WorksheetCellFormat
        Friend Sub New(sheet As Worksheet, firstRow As Integer, firstColumn As Integer, lastRow As Integer, lastColumn As Integer)
            m_sheet = sheet
            Me.FirstRow = firstRow : Me.FirstColumn = firstColumn : Me.LastRow = lastRow : Me.LastColumn = lastColumn
        End Sub
        ''' <summary>The value shown in the region, held by its top-left cell.</summary>
        Public Property Value As Object
            Get
                Return m_sheet.Rows(FirstRow).Cells(FirstColumn).Value
            End Get
            Set(value As Object)
                m_sheet.Rows(FirstRow).Cells(FirstColumn).Value = value
            End Set
        End Property
        Friend Function Contains(row As Integer, column As Integer) As Boolean
            Return row >= FirstRow AndAlso row <= LastRow AndAlso column >= FirstColumn AndAlso column <= LastColumn
        End Function
    End Class

    Public Class WorksheetMergedCellsRegionCollection
        Private ReadOnly m_sheet As Worksheet
        Friend ReadOnly Items As New List(Of WorksheetMergedCellsRegion)
        Friend Sub New(sheet As Worksheet)
            m_sheet = sheet
        End Sub
        Public Function Add(firstRow As Integer, firstColumn As Integer, lastRow As Integer, lastColumn As Integer) As WorksheetMergedCellsRegion
            If firstRow > lastRow OrElse firstColumn > lastColumn Then Throw New InvalidOperationException("The first row or column of a merged region is after its last.")
            If Items.Any(Function(r) r.FirstRow <= lastRow AndAlso firstRow <= r.LastRow AndAlso r.FirstColumn <= lastColumn AndAlso firstColumn <= r.LastColumn) Then
                Throw New InvalidOperationException("The new merged cell region overlaps with an existing merged cell region.")
            End If
            Dim region As New WorksheetMergedCellsRegion(m_sheet, firstRow, firstColumn, lastRow, lastColumn)
            Items.Add(region)
            ' Every cell of the region is in use (it shows the region), so the row's Cells list it.
            For r = firstRow To lastRow
                For c = firstColumn To lastColumn
                    Dim cell = m_sheet.Rows(r).Cells(c)
                Next
            Next
            Return region
        End Function
    End Class

    Public Class WorksheetDisplayOptions
        Public Property PanesAreFrozen As Boolean
        Public ReadOnly Property FrozenPaneSettings As New FrozenPaneSettings
    End Class

    Public Class FrozenPaneSettings
        Public Property FrozenRows As Integer
        Public Property FrozenColumns As Integer
    End Class
End Namespace

' Stands in for Infragistics (the vendor's WinForms controls): UltraWinGrid.ExcelExport, writing a
' grid's visible columns and rows into a workbook of the Infragistics.Documents.Excel stand-in.
Imports Infragistics.Documents.Excel

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class UltraGridExcelExporter
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Kept; the stand-in writes formula columns as their values.</summary>
        Public Property ExportFormulas As Boolean

        ''' <summary>Saves as .xlsx when the name ends so, else as .xls.</summary>
        Public Function Export(grid As UltraGrid, fileName As String) As Workbook
            Dim xlsx = IO.Path.GetExtension(fileName).Equals(".xlsx", StringComparison.OrdinalIgnoreCase)
            Return Export(grid, fileName, If(xlsx, WorkbookFormat.Excel2007, WorkbookFormat.Excel97To2003))
        End Function

        ''' <summary>One sheet: a bold header row of the column captions, then one row per visible
        ''' grid row, in the grid's order.</summary>
        Public Function Export(grid As UltraGrid, fileName As String, format As WorkbookFormat) As Workbook
            Dim book As New Workbook()
            book.SetCurrentFormat(format)
            Dim sheet = book.Worksheets.Add("Sheet1")
            If grid.DisplayLayout.Bands.Count > 0 Then
                Dim cols = grid.Band0.Columns.List.Where(Function(c) c.View IsNot Nothing AndAlso Not c.Hidden).OrderBy(Function(c) c.View.DisplayIndex).ToList()
                For i = 0 To cols.Count - 1
                    Dim cell = sheet.Rows(0).Cells(i)
                    cell.Value = cols(i).Header.Caption
                    cell.CellFormat.Font.Bold = ExcelDefaultableBoolean.True
                    sheet.Columns(i).Width = Math.Min(255, cols(i).View.Width \ 7 + 2) * 256
                Next
                Dim n = 1
                For Each r In grid.AllRows().Where(Function(x) x.View.Visible)
                    For i = 0 To cols.Count - 1
                        Dim v = grid.GetValue(r.View, cols(i))
                        If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                        If TypeOf v Is Guid OrElse TypeOf v Is Byte() Then v = v.ToString()
                        sheet.Rows(n).Cells(i).Value = v
                    Next
                    n += 1
                Next
            End If
            book.Save(fileName)
            Return book
        End Function
    End Class

End Namespace

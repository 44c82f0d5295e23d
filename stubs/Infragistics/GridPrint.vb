' Stands in for Infragistics (the vendor's WinForms controls): printing a grid
' (UltraGridPrintDocument, Infragistics.Win.Printing.UltraPrintPreviewDialog) through PrintDocument.
Imports System.Drawing.Printing
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>Page settings the InitializePrint handler may set.</summary>
    Public Class LogicalPageLayoutInfo
        Public Property FitWidthToPages As Integer
        Public Property PageHeader As String
        Public Property PageHeaderHeight As Integer
        Public ReadOnly Property PageHeaderAppearance As New Appearance()
    End Class

    Public Class CancelablePrintEventArgs
        Inherits CancelEventArgs

        Public Sub New(document As UltraGridPrintDocument, layout As LogicalPageLayoutInfo)
            PrintDocument = document
            DefaultLogicalPageLayoutInfo = layout
        End Sub

        Public ReadOnly Property PrintDocument As UltraGridPrintDocument
        Public ReadOnly Property DefaultLogicalPageLayoutInfo As LogicalPageLayoutInfo
    End Class

    ''' <summary>Prints the grid's visible columns and rows as a table under the page header,
    ''' over as many pages as the rows need; the grid's InitializePrint sets the page up.</summary>
    Public Class UltraGridPrintDocument
        Inherits PrintDocument

        Private m_layout As LogicalPageLayoutInfo
        Private m_next As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Grid As UltraGrid

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            m_layout = New LogicalPageLayoutInfo()
            m_next = 0
            If Grid IsNot Nothing Then
                Dim a As New CancelablePrintEventArgs(Me, m_layout)
                Grid.OnInitializePrint(a)
                e.Cancel = a.Cancel
            End If
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim area = e.MarginBounds
            Dim g = e.Graphics
            Dim y As Single = area.Top
            If Not String.IsNullOrEmpty(m_layout.PageHeader) Then
                Dim app = m_layout.PageHeaderAppearance
                Using f = app.FontData.Apply(SystemFonts.DefaultFont)
                    Dim h = Math.Max(m_layout.PageHeaderHeight, CInt(f.GetHeight(g)) + 4)
                    Dim sf As New StringFormat() With {.LineAlignment = StringAlignment.Center,
                        .Alignment = If(app.TextHAlign = HAlign.Center, StringAlignment.Center, StringAlignment.Near)}
                    g.DrawString(m_layout.PageHeader, f, Brushes.Black, New RectangleF(area.Left, y, area.Width, h), sf)
                    y += h
                End Using
            End If
            If Grid Is Nothing OrElse Grid.DisplayLayout.Bands.Count = 0 Then Return
            ' Only the first band's visible columns are printed, in display order, as plain black
            ' text in grey boxes, whereas Infragistics also prints child bands and uses the grid's
            ' appearances.
            Dim cols = Grid.Band0.Columns.List.Where(Function(c) c.View IsNot Nothing AndAlso Not c.Hidden).OrderBy(Function(c) c.View.DisplayIndex).ToList()
            Dim rows = Grid.AllRows().Where(Function(r) r.View.Visible).ToList()
            Dim total = cols.Sum(Function(c) c.View.Width)
            ' Any positive FitWidthToPages shrinks the table to a single page width, unlike
            ' Infragistics, where the value is how many pages wide the print may be; for example,
            ' columns totalling 1300 on a 650-wide margin area give scale 0.5, which halves the
            ' font, though never below 4 points.
            Dim scale = If(m_layout.FitWidthToPages > 0 AndAlso total > area.Width, area.Width / CSng(total), 1.0F)
            Using f As New Font(Grid.Font.FontFamily, Math.Max(4.0F, Grid.Font.SizeInPoints * scale))
                Dim lineH = f.GetHeight(g) + 4
                Dim sf As New StringFormat(StringFormatFlags.NoWrap) With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center}
                Dim drawRow = Sub(texts As IEnumerable(Of String), fill As Brush)
                                  Dim x As Single = area.Left
                                  Dim i = 0
                                  For Each t In texts
                                      Dim w = cols(i).View.Width * scale
                                      Dim rc As New RectangleF(x, y, w, lineH)
                                      If fill IsNot Nothing Then g.FillRectangle(fill, rc)
                                      g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                                      g.DrawString(t, f, Brushes.Black, RectangleF.Inflate(rc, -2, 0), sf)
                                      x += w : i += 1
                                  Next
                                  y += lineH
                              End Sub
                drawRow(cols.Select(Function(c) c.Header.Caption), Brushes.Gainsboro)
                While m_next < rows.Count AndAlso y + lineH <= area.Bottom
                    Dim r = rows(m_next)
                    drawRow(cols.Select(Function(c) Grid.FormatValue(c, Grid.GetValue(r.View, c))), Nothing)
                    m_next += 1
                End While
            End Using
            e.HasMorePages = m_next < rows.Count
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.Printing

    Public Class PreviewSettings
        Private ReadOnly m_dialog As PrintPreviewDialog

        Friend Sub New(dialog As PrintPreviewDialog)
            m_dialog = dialog
        End Sub

        Public Property Zoom As Double
            Get
                Return m_dialog.PrintPreviewControl.Zoom
            End Get
            Set(value As Double)
                m_dialog.PrintPreviewControl.Zoom = value
            End Set
        End Property
    End Class

    Public Class UltraPrintPreviewDialog
        Inherits PrintPreviewDialog

        Public Sub New()
            PreviewSettings = New PreviewSettings(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property PreviewSettings As PreviewSettings
    End Class

End Namespace

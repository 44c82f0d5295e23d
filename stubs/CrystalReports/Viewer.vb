' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms): shows the
' report it is given as its title and parameters over a grid of its rows; a cell naming an image
' file shows that image.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Crystal Reports also has GroupTree and ParameterPanel in this enum; only None exists in this
    ''' stub.
    ''' </summary>
    Public Enum ToolPanelViewType
        None
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly m_txtHeader As New TextBox With {.Dock = DockStyle.Top, .Multiline = True, .ReadOnly = True, .BorderStyle = BorderStyle.None}
        Private ReadOnly m_dgvRows As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private m_objSource As Object

        Public Sub New()
            Controls.Add(m_dgvRows)
            Controls.Add(m_txtHeader)
            AddHandler m_dgvRows.CellPainting, AddressOf PaintImage
        End Sub

        Private Sub PaintImage(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            Dim strImage = If(e.RowIndex < 0, Nothing, ReportLayout.ImageFile(e.Value))
            If strImage Is Nothing Then Return
            e.PaintBackground(e.CellBounds, False)
            Using img = New Bitmap(strImage)
                Dim dblScale = Math.Min(e.CellBounds.Width / img.Width, e.CellBounds.Height / img.Height)
                e.Graphics.DrawImage(img, e.CellBounds.X, e.CellBounds.Y, CSng(img.Width * dblScale), CSng(img.Height * dblScale))
            End Using
            e.Handled = True
        End Sub

        ''' <summary>
        ''' Both are only stored here, while in Crystal Reports they choose the shown view and the
        ''' side panel.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property ToolPanelView As ToolPanelViewType

        Public Property ReportSource As Object
            Get
                Return m_objSource
            End Get
            Set(ByVal value As Object)
                m_objSource = value
                ShowReport()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            Dim rd = TryCast(m_objSource, ReportDocument)
            Dim lstLines As New List(Of String)
            If rd IsNot Nothing Then
                lstLines.Add(rd.Title)
                For Each pf In rd.DataDefinition.ParameterFields
                    lstLines.Add(pf.Name & ": " & pf.ToString())
                Next
            End If
            m_txtHeader.Lines = lstLines.ToArray()
            m_txtHeader.Height = (lstLines.Count + 1) * m_txtHeader.Font.Height
            m_dgvRows.DataSource = If(rd IsNot Nothing AndAlso rd.Tables.Count > 0, rd.Tables(0), Nothing)
        End Sub
    End Class

End Namespace

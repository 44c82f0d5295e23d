Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Public Class frmPileSpliceRecordViewer

    Private m_rdReport As ReportDocument          'holds report source
    Private m_dsSource As DataSet                 'holds the data source

    Private m_strPrinter As String                'holds the user's selected printer
    Private m_strReportFile As String             'holds the name of the report file to be loaded

    ''' <summary>
    ''' The report loads here, before any Printer value can be set, so m_strPrinter is still Nothing
    ''' in LoadReport and a printer reaches the report only through the Printer setter.
    ''' </summary>
    Public Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource

        'load report
        LoadReport()

    End Sub

    Public Property Printer() As String
        Get
            Return m_strPrinter
        End Get
        Set(ByVal Value As String)
            m_strPrinter = Value

            'apply printer selected to print options for report document (if report loaded now)
            If m_rdReport IsNot Nothing AndAlso Value IsNot Nothing AndAlso
               Value <> "(Default)" Then m_rdReport.PrintOptions.PrinterName = Value
        End Set
    End Property

    ''' <summary>
    ''' Prints one uncollated copy of all pages; page numbers 0 and 0 mean the whole report.
    ''' </summary>
    Public Sub PrintReport()

        'sets print job
        m_rdReport.PrintToPrinter(1, False, 0, 0)

    End Sub

    Private Sub LoadReport()

        'create a new report document object and load the report file
        m_rdReport = New ReportDocument
        ' The report file name is resolved inside the Reports folder under AppPath.
        m_rdReport.Load(Path.Combine(Path.Combine(AppPath, "Reports"), m_strReportFile))

        'apply the data source if any
        If m_dsSource IsNot Nothing Then
            ' Only the first table of the DataSet is bound; any other tables are ignored.
            m_rdReport.SetDataSource(m_dsSource.Tables(0))
        End If

        'apply printer selected to print options for report document
        If m_strPrinter IsNot Nothing AndAlso
           m_strPrinter <> "(Default)" Then m_rdReport.PrintOptions.PrinterName = m_strPrinter

    End Sub

    Public Sub ExportToPDF(ByVal strFileName As String)

        'exports the report to a PDF file
        m_rdReport.ExportToDisk(ExportFormatType.PortableDocFormat, strFileName)
        ' The report is disposed after exporting, so this form cannot print, export or show it
        ' again.
        m_rdReport.Dispose()

    End Sub

    Private Sub frmPileSpliceRecordViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            crvReport.ReportSource = m_rdReport
            crvReport.Refresh()

            WindowState = FormWindowState.Maximized

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Close()

    End Sub

    Private Sub frmPileSpliceRecordViewer_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed

        If m_rdReport IsNot Nothing Then m_rdReport.Dispose()

    End Sub

    Private Sub btnExportToPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToPDF.Click

        Dim strFileName As String

        Try
            SaveFileDialog1.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
            ' FilterIndex is 1-based, so 1 selects the PDF entry.
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True

            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strFileName = SaveFileDialog1.FileName
                m_rdReport.ExportToDisk(ExportFormatType.PortableDocFormat, strFileName)
                MessageBox.Show("Done")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class

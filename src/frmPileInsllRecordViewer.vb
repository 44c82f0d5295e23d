Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

''' <summary>
''' Shows the pile installation record report: a main report and the iPiler subreport it holds,
''' each with its own data set.
''' </summary>
Public Class frmPileInsllRecordViewer

    Private m_rdReport As ReportDocument          'holds report source
    Private m_dsSource As DataSet                 'holds the data source
    Private m_dsSubSource As DataSet              'holds the subreport data source

    Private m_strReportFile As String             'holds the name of the report file to be loaded
    Private m_strSubReportFile As String          'holds the name of the subreport in the report

    Public Sub New(ByVal strReportFile As String, ByVal strSubReportFile As String, ByVal dsDataSource As DataSet, ByVal dsSubDataSource As DataSet)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strReportFile = strReportFile
        m_strSubReportFile = strSubReportFile
        m_dsSource = dsDataSource
        m_dsSubSource = dsSubDataSource

        'load report
        LoadReport()

    End Sub

    Private Sub LoadReport()

        'create a new report document object and load the report file
        m_rdReport = New ReportDocument
        m_rdReport.Load(Path.Combine(Path.Combine(AppPath, "Reports"), m_strReportFile))

        'apply the data sources if any
        If m_dsSource IsNot Nothing Then
            m_rdReport.SetDataSource(m_dsSource.Tables(0))
        End If
        If m_dsSubSource IsNot Nothing Then
            m_rdReport.Subreports(m_strSubReportFile).SetDataSource(m_dsSubSource.Tables(0))
        End If

    End Sub

    Public Sub ExportToPDF(ByVal strFileName As String)

        'exports the report to a PDF file
        m_rdReport.ExportToDisk(ExportFormatType.PortableDocFormat, strFileName)
        m_rdReport.Dispose()

    End Sub

    Private Sub frmPileInsllRecordViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

    Private Sub frmPileInsllRecordViewer_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed

        If m_rdReport IsNot Nothing Then m_rdReport.Dispose()

    End Sub

    Private Sub btnExportToPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToPDF.Click

        Try
            SaveFileDialog1.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True

            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                m_rdReport.ExportToDisk(ExportFormatType.PortableDocFormat, SaveFileDialog1.FileName)
                MessageBox.Show("Done")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class

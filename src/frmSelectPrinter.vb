' Lets the user choose the printer stored in g_AppSettings.PDFPrinterName. Load fills the list of
' installed printers and then shows the saved name, and Save writes the combo text back and
' persists the settings.
Imports System.Drawing.Printing


Public Class frmSelectPrinter

    Private WithEvents brsFile As New OpenFileDialog
    Private m_SoftwareVersion As String = ""
    
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal SWVer As String)
        MyBase.New()
        InitializeComponent()
        m_SoftwareVersion = SWVer
    End Sub

    Private Sub frmSelectPrinter_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The handler ignores its arguments. The list is filled first so the saved name is shown
        ' against a current list.
        btnRefresh_Click(Nothing, Nothing)
        cboPrinter.Text = g_AppSettings.PDFPrinterName
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        g_AppSettings.PDFPrinterName = cboPrinter.Text

        g_AppSettings.SaveSettings()
        Me.Close()

    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Dim printer As Object

        cboPrinter.Items.Clear()
        ' The literal "(Default)" is offered first, and if it is chosen that text itself is saved.
        cboPrinter.Items.Add("(Default)")
        For Each printer In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(printer)
        Next
    End Sub

End Class

' Lets the user choose an Excel workbook and passes its path to frmUserImportStatus, which is
' shown modally. The explorer bar's Close item closes this form.
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Data.OleDb
Imports System.IO

Public Class frmUserImport
    ''' <summary>
    ''' Holds the Guid given to the constructor.
    ''' </summary>
    Private guidID As New Guid

#Region "Forms"
    Public Sub New(ByVal guidUserID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.guidID = guidUserID
    End Sub
#End Region

#Region "ExploreBar"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Close"
                Me.Close()
        End Select
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If fileDialogBox.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtPath.Text = fileDialogBox.FileName
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim excelPath As String = ""
        Dim excelExtension As String = ""

        'Check excel validity
        excelPath = Me.txtPath.Text
        ' Lowercasing lets names such as "Data.XLSX" pass the check below; only the extension is
        ' tested, not the file's content.
        excelExtension = Path.GetExtension(excelPath).ToLowerInvariant()
        ' An empty or missing path fails File.Exists and shows the message instead.
        If File.Exists(excelPath) AndAlso (excelExtension = ".xls" Or excelExtension = ".xlsx") Then
            Dim userStatus As New frmUserImportStatus(excelPath)
            ' ShowDialog blocks until the status form closes. A form shown this way is not
            ' disposed on close, so the next line disposes it.
            userStatus.ShowDialog()
            userStatus.Dispose()
            ' Clearing the path means a second import needs a fresh selection.
            Me.txtPath.Text = ""
        Else
            MessageBox.Show("Please select an excel file!")
        End If
    End Sub
#End Region

End Class

' Lets the user pick an Excel workbook and hands its path to a modal frmPipeImportStatus dialog.
' Browse fills txtPath, Import checks that path, and the explorer bar's Close item closes the
' form.
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports System.Data.SqlClient

Public Class frmPipeImport
    Dim guidID As New Guid
    Sub New(ByVal guidUserID As Guid)
        InitializeComponent()
        ' Keeps the caller's user ID for the form's lifetime.
        guidID = guidUserID
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If fileDialogBox.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = fileDialogBox.FileName
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim strFile As String = ""
        Dim strExtension As String
        strFile = txtPath.Text
        ' Lowercasing lets a name such as "Book.XLSX" pass the extension check.
        strExtension = System.IO.Path.GetExtension(strFile).ToLowerInvariant()
        If IO.File.Exists(strFile) = True AndAlso (strExtension = ".xls" Or strExtension = ".xlsx") Then
            Using frmPipeImportStatus As New frmPipeImportStatus(strFile)
                frmPipeImportStatus.ShowDialog()
            End Using
            ' Runs only after the status dialog closes, because ShowDialog blocks until then.
            txtPath.Text = ""
        Else
            MessageBox.Show("Please select an excel file!")
        End If
    End Sub


End Class

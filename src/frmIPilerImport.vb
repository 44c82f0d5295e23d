''' <summary>
''' Lets the user pick a folder, by browsing or typing, and passes its path to a modal status form
''' only once the folder is confirmed to exist; the explorer bar's Close item shuts this form.
''' </summary>
Public Class frmIPilerImport
    Private guidID As New Guid    '   User ID
    Public Sub New(ByVal guidUserID As Guid)
        MyBase.New()
        Me.InitializeComponent()
        Me.guidID = guidUserID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' Only the item keyed "Close" does anything; clicks on other items are ignored.
        Select Case e.Item.Key
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dResult As DialogResult = folderBrowserDlg.ShowDialog()

        ' Cancelling the dialog leaves any path already in the text box untouched.
        If dResult = Windows.Forms.DialogResult.OK Then
            txtPath.Text = folderBrowserDlg.SelectedPath
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim strImportPath As String = ""
        strImportPath = txtPath.Text

        ' A typed path is checked the same way as a browsed one, so an empty or nonexistent path
        ' shows the prompt instead.
        If System.IO.Directory.Exists(strImportPath) Then
            Dim frmImportiPilerStatus As New DigitalPilingSystem.frmIPilerImportStatus(strImportPath)
            ' The status form is modal, so it is disposed only after the user closes it.
            frmImportiPilerStatus.ShowDialog()
            frmImportiPilerStatus.Dispose()
        Else
            MessageBox.Show("Please select a directory path!")
        End If

    End Sub
End Class

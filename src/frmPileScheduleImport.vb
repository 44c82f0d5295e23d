Imports System.IO

''' <summary>
''' Import dialog. The designer partial builds the controls; the constructor keeps the logged-in
''' user's GUID.
''' </summary>
Public Class frmPileScheduleImport

#Region "Class level members"
    ''' <summary>
    ''' Variable to store employee GUID ID.
    ''' </summary>

    Private guidID As New Guid
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Constructor to initialise employee login ID from login screen.
    ''' </summary>
    ''' <param name="guidUserID">GUID value of login User</param>

    Public Sub New(ByVal guidUserID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        guidID = guidUserID

    End Sub
#End Region

#Region "Control events"

    ''' <summary>
    ''' Event to handle click of UltraExporerBar to Close screen button .
    ''' </summary>

    ''' <param name="sender"></param>
    ''' <param name="e"></param>

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        ' Keys are matched case-sensitively against the item Key set in the designer, so renaming
        ' "Close" there stops this branch. Other keys are ignored.
        Select Case e.Item.Key
            ' if Close is clicked, screen will close
            Case "Close"
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Event to show the open excel sheet dialog button from Browse button
    ''' </summary>
    ''' <param name="sender">object param</param>
    ''' <param name="e">Event param</param>
    ''' <remarks>Shows the dialog for excel file selection</remarks>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        'show the dialog box if its open response is OK
        If (fileDialogBox.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            'display the selectedfile name to the text box
            txtPath.Text = fileDialogBox.FileName

        End If

    End Sub

    ''' <summary>
    ''' Event handle Import button click for pile schedule
    ''' </summary>
    ''' <param name="sender">An object parameter</param>
    ''' <param name="e">Event param</param>
    ''' <remarks>Imports the selected excel to the application</remarks>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        'initialize the selected file path
        Dim strFilePath As String = ""

        'Getting the selected file path
        strFilePath = txtPath.Text

        'Getting the extension of the selected file
        Dim extension As String = LCase(Path.GetExtension(strFilePath))

        'if the file doesn't exist or unsupported file, shows message and go back
        If ((Not File.Exists(strFilePath)) OrElse (Not (extension = ".xls" Or extension = ".xlsx"))) Then

            ' Reached for a blank path, a missing file, or any extension other than .xls or .xlsx.
            ' The extension is lower-cased first, so "Book.XLSX" passes.
            MessageBox.Show("Please select an excel file!")
            Exit Sub

        End If

        'open frmPileScheduleStatus to show current status of import
        Dim frmPileScheduleStatus As frmPileScheduleImportStatus = New frmPileScheduleImportStatus(strFilePath)
        ' The status window is modal and runs the import. The path is cleared only after it
        ' closes, whatever the import's outcome.
        frmPileScheduleStatus.ShowDialog()
        frmPileScheduleStatus.Dispose()

        'after response, refresh the import page
        txtPath.Text = ""


    End Sub

#End Region

End Class

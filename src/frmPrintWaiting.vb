' Shows a waiting message and a progress bar running from 0 to 100 while a data synchronization
' runs, and lets the user cancel it. The constructor stores the message, and Load displays it.
Imports Infragistics.Win.UltraWinProgressBar

Public Class frmPrintWaiting

    Dim strMessage As String = "Waiting..."
    Public Sub New(strMsg As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        strMessage = strMsg
    End Sub

    Private Sub frmPrintWaiting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMsg.Text = strMessage
        progressBar.Minimum = 0
        progressBar.Maximum = 100
        progressBar.Value = 0

    End Sub

    Private Sub btnCancelPrint_Click(sender As Object, e As EventArgs) Handles btnCancelPrint.Click
        If MessageBox.Show("Are you sure you want to stop the data synchronization?", "Confirm...", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' The owner must be a frmSyncDataMobileDevice, or this cast throws and the cancel
            ' request never reaches its background worker.
            Dim f As frmSyncDataMobileDevice = CType(Me.Owner, frmSyncDataMobileDevice)
            f.bgWorker.CancelAsync()
            Me.Dispose()
            Me.Close()
        End If

    End Sub
End Class

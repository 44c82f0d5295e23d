''' <summary>
''' Shows a progress dialog tied to a caller-supplied background worker: the constructor keeps the
''' worker and sets the title, loading resets the bar to 0–100, and Cancel, once confirmed with Yes,
''' asks the worker to stop and closes the form.
''' </summary>
Public Class frmWatingStatus

#Region "Variables"

    Private m_bgWorkerSyncData As ComponentModel.BackgroundWorker = Nothing

#End Region

#Region "Form Level Functions"

    Public Sub New(ByVal strFormTitle As String, ByVal bgWorkerSyncData As System.ComponentModel.BackgroundWorker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_bgWorkerSyncData = bgWorkerSyncData

        Me.Text = strFormTitle
    End Sub

    Private Sub frmWatingStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Initialize  controls
        progressBar.Minimum = 0
        progressBar.Maximum = 100
        progressBar.Value = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MessageBox.Show("Are you sure you want to stop it?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' This only requests a stop; the worker must allow cancellation and check for it
            ' itself.
            m_bgWorkerSyncData.CancelAsync()

            Me.Close()
            Me.Dispose()
        End If

    End Sub

#End Region

End Class

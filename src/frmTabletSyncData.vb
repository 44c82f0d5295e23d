' Runs a data sync between this tablet and a headquarters server on a background worker, with
' progress and results shown on the form. On load, a timer polls PingHost until a sync provider
' and service proxy can be built. Success sets the connected flag and leaves the timer off, which
' lets the Sync item start a run. A run marks SyncStatus in the shared settings and starts the
' worker. The worker creates a clsSyncHelper, whose batch events report progress back to the UI
' thread; when it finishes, the statistics are shown and the timer restarts.
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports System.Data.SqlClient

Public Class frmTabletSyncData
    Private formParent As Form = Nothing
    Private m_blnConnected As Boolean = False
    Private m_blnSyncing As Boolean = False
    ''' <summary>
    ''' Set by the worker and read in RunWorkerCompleted. It is cleared at the start of each run so
    ''' a failed run shows no statistics from the previous run.
    ''' </summary>
    Private m_Stats As SyncOperationStatistics
    Private m_destinationProxy As WcfServiceServer.SqlSyncProviderProxy
    ''' <summary>
    ''' WithEvents, so assigning a new helper in DoWork wires its batch events to the handlers
    ''' below. Those handlers run on the worker thread.
    ''' </summary>
    Private WithEvents m_synchHelper As clsSyncHelper
#Region "Constructor"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region 'Constructor

#Region "Event Handlers"
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strKey As String = e.Item.Key
        Select Case strKey
            Case "Sync"
                Try
                    If m_blnConnected Then
                        ' A run is refused while the saved status says a sync is in progress or
                        ' the worker is still busy. The Sync click does nothing until the timer
                        ' has reported a connection.
                        If g_AppSettings.SyncStatus = "Syncing Data" OrElse bgWorker.IsBusy Then
                            clsGeneralMethods.ShowMsg("There is an automated sync is running, please wait")
                        Else
                            ' The status is saved before the worker starts so later checks see a
                            ' run in progress. DoWork clears it on both success and failure.
                            g_AppSettings.SyncStatus = "Syncing Data"
                            g_AppSettings.SaveSettings()
                            Me.objProgress.Visible = True
                            Me.Cursor = Cursors.WaitCursor
                            lblStatus.Appearance.ForeColor = Color.Black
                            lblStatus.Text = "Synchronizing data...Please wait..."
                            Me.RichTextBox1.Text = ""

                            If Not bgWorker.IsBusy = True Then
                                bgWorker.RunWorkerAsync()
                            End If
                        End If

                    End If

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub frmTabletSyncData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        Me.objProgress.Visible = False
        Me.tmrCheckWebService.Enabled = True
        lblStatus.Text = "Connecting to Headquarters..."
        lblStatus.Appearance.ForeColor = Color.Black


        Me.lblUserName.Text = g_strLogonShortName

    End Sub
    ''' <summary>
    ''' No query is run here. True only means the SqlSyncProvider and the proxy were built without
    ''' an exception, and any exception becomes False.
    ''' </summary>
    Private Function PingHost() As Boolean
        Try
            Dim cn As New SqlConnection(g_strServerConnectionString)
            Dim objSqlSyncProvider As New SqlSyncProvider(g_strSyncScopeName, cn)
            m_destinationProxy = New WcfServiceServer.SqlSyncProviderProxy(g_strSyncScopeName, DirectCast(objSqlSyncProvider.Connection, SqlConnection).ConnectionString, g_strWebServiceURI, g_strWebServiceUser, g_strWebServicePass)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try
            ' DoWork runs off the UI thread, so the timer is switched through SetTimerEnabled.
            ' Keeping it off stops ticks from rebuilding the proxy during a sync.
            SetTimerEnabled(False)
            m_Stats = Nothing
            m_synchHelper = New clsSyncHelper(g_strServerConnectionString)
            m_Stats = m_synchHelper.SyncData()
            g_AppSettings.LastSynced = DateTime.Now
            g_AppSettings.SyncStatus = ""
            g_AppSettings.DataMofified = eDataModified.NotModified
            g_AppSettings.SaveSettings()
        Catch ex As Exception
            g_AppSettings.SyncStatus = ""
            g_AppSettings.SaveSettings()
            MsgBox(ex.Message)
            ' Rethrowing makes e.Error non-null, so RunWorkerCompleted reports the failure. The
            ' Finally block still re-enables the timer.
            Throw
        Finally
            SetTimerEnabled(True)
        End Try
    End Sub

    Private Sub SetTimerEnabled(ByVal blnEnabled As Boolean)
        If Me.InvokeRequired Then
            ' Invoke blocks until the UI thread has applied the change, then the call re-enters
            ' with InvokeRequired false.
            Me.Invoke(New Action(Of Boolean)(AddressOf SetTimerEnabled), blnEnabled)
        Else
            Me.tmrCheckWebService.Enabled = blnEnabled
        End If
    End Sub

    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        objProgress.Value = 100
        If e.Error Is Nothing Then
            lblStatus.Text = "Synchronization Completed!"
        Else
            lblStatus.Text = "Synchronization Failed!"
        End If

        If Not m_Stats Is Nothing Then
            ' Elapsed time is printed as hours:minutes:seconds:milliseconds. For example, 65.25
            ' seconds prints 0:1:5:250, and whole days are not included.
            Dim objSpan As TimeSpan = m_Stats.SyncEndTime.Subtract(m_Stats.SyncStartTime)

            RichTextBox1.AppendText("Start Time: " & m_Stats.SyncStartTime & vbNewLine)
            RichTextBox1.AppendText("Total Changes Uploaded: " & m_Stats.UploadChangesTotal & vbNewLine)
            RichTextBox1.AppendText("Total Changes Downloaded: " & m_Stats.DownloadChangesTotal & vbNewLine)
            RichTextBox1.AppendText("Complete Time: " & m_Stats.SyncEndTime & vbNewLine)
            RichTextBox1.AppendText(String.Format("Total Time To Synchronize = {0}:{1}:{2}:{3}", objSpan.Hours, objSpan.Minutes, objSpan.Seconds, objSpan.Milliseconds))

        End If
        ' Blocks the UI thread for one second so the full bar stays visible before it is reset and
        ' hidden.
        System.Threading.Thread.Sleep(1000)
        objProgress.Value = 0
        Me.objProgress.Visible = False
        Me.tmrCheckWebService.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bgWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        objProgress.Value = e.ProgressPercentage

    End Sub

    Private Sub tmrCheckWebService_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckWebService.Tick
        Try
            ' The timer is off before the check. It is turned back on only on failure, so polling
            ' stops once a connection succeeds.
            tmrCheckWebService.Enabled = False
            If PingHost() = True Then
                m_blnConnected = True
                lblStatus.Appearance.ForeColor = Color.Green
                lblStatus.Text = "Connected!"

            Else
                m_blnConnected = False
                lblStatus.Appearance.ForeColor = Color.Black
                lblStatus.Text = "Cannot connect to Headquarters. Server is down or wrong configuration."
                tmrCheckWebService.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub m_synchHelper_BatchAppliedEvent(ByVal sender As Object, ByVal e As Microsoft.Synchronization.Data.DbBatchAppliedEventArgs) Handles m_synchHelper.BatchAppliedEvent
        SetText(lblStatus, "Receiving data from Server, please wait...")

        ' The percentage comes from the batch position. Batch 3 of 4 gives 3 * 25 = 75, and batch
        ' 1 of 3 gives 33.33, which rounds to 33. The division is floating point, so small totals
        ' are not truncated to zero.
        bgWorker.ReportProgress(Convert.ToInt32(e.CurrentBatchNumber * (100 / e.TotalBatchesToApply)))

    End Sub

    Private Sub m_synchHelper_BatchSpooledEvent(ByVal sender As Object, ByVal e As Microsoft.Synchronization.Data.DbBatchSpooledEventArgs) Handles m_synchHelper.BatchSpooledEvent
        SetText(lblStatus, "Sending data to Server, please wait...")
        bgWorker.ReportProgress(Convert.ToInt32(e.CurrentBatchNumber * (100 / e.TotalBatchesSpooled)))

    End Sub
    Delegate Sub SetTextCallback(ByVal sender As Object, ByVal strText As String)
    ''' <summary>
    ''' Uses late binding on sender for InvokeRequired and Text. Off the UI thread it re-invokes
    ''' itself through Invoke, and on the UI thread it sets the text directly.
    ''' </summary>
    Private Sub SetText(ByVal sender As Object, ByVal strText As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If sender.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {sender, strText})
        Else
            sender.Text = strText
        End If
    End Sub
#End Region ' Event Handlers


End Class

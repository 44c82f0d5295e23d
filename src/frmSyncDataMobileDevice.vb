' Watches a mobile-device connection through x_rapi on a timer, and when the user clicks Sync it
' runs a background worker that calls the clsActiveSync user and store-location steps and then
' copies unsynced PipeTransaction rows read through g_strSqlCeConnString into the desktop table
' via clsDBPipeTransaction. The timer is turned off while a sync runs and back on when the worker
' completes. The progress bar is driven in two ways: fixed increments for the first two steps,
' then a per-row percentage that the ProgressChanged handler offsets by 15. Label and bar updates
' made from the worker are marshalled to the UI thread with Invoke.
Option Strict Off
Option Explicit On

Imports OpenNETCF
Imports Primeworks
Imports System.Data.SqlClient
Imports System.Threading

Public Class frmSyncDataMobileDevice

    Dim formParent As Form = Nothing
    Dim frmWait As frmPrintWaiting

    ''' <summary>
    ''' These delegates let SetLabelText and ProgressBarIncrementValue re-call themselves on the
    ''' control's own thread when invoked from the worker.
    ''' </summary>
    Delegate Sub SetProgressBarValueInvoker(ByVal pBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar, ByVal value As Integer)
    Delegate Sub SetLabelTextInvoker(ByVal label As Label, ByVal Text As String)

    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Dim strItemKey As String = e.Item.Key
        Select Case strItemKey
            Case "Sync"
                Try

                    ' Polling stops first so a timer tick cannot run while the worker is syncing;
                    ' RunWorkerCompleted turns it back on, as does the no-device branch below.
                    tmrSync.Enabled = False
                    If x_rapi.Connected = True Then
                        lblStatus.Text = "Synchronizing data...Please wait..."
                        Cursor.Current = Cursors.WaitCursor
                        progressBar.Value = 0
                        progressBar.Maximum = 100
                        progressBar.Visible = True
                        ' RunWorkerAsync throws if the worker is already running, so a second
                        ' click during a sync only resets the bar and label.
                        If Not bgWorker.IsBusy Then
                            bgWorker.RunWorkerAsync()
                        End If
                    Else
                        tmrSync.Enabled = True
                        MessageBox.Show("You have no device connected")
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error in syncing data. " & ex.Message)
                Finally
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Adds maxValue steps of 1, sleeping 150 ms after each. From the worker, each step is passed
    ''' to the UI thread as a call with maxValue 1, which increments once and also sleeps 150 ms
    ''' there, so 10 steps take about 3 seconds and add 10.
    ''' </summary>
    Public Sub ProgressBarIncrementValue(ByVal pBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar, ByVal maxValue As Integer)
        For ctr As Integer = 1 To maxValue
            If pBar.InvokeRequired Then
                ' Invoke blocks the worker until the UI thread has run the nested call.
                pBar.Invoke(New frmSyncDataMobileDevice.SetProgressBarValueInvoker(AddressOf ProgressBarIncrementValue), New Object() {pBar, 1})
            Else
                pBar.IncrementValue(1)
            End If
            System.Threading.Thread.Sleep(150)
        Next
    End Sub

    Public Sub SetLabelText(ByVal Label As Label, ByVal Text As String)
        If Label.InvokeRequired Then
            Label.Invoke(New frmSyncDataMobileDevice.SetLabelTextInvoker(AddressOf SetLabelText), New Object() {Label, Text})
        Else
            Label.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' The order is fixed: the two clsActiveSync calls run first, each preceded by a 10-step bar
    ''' advance, and only then are transactions pulled, so the bar reaches about 20 before per-row
    ''' reporting starts.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork

        'Sync Users Table
        SetLabelText(lblStatus, "Syncing Users table...   Please wait...")
        Application.DoEvents()
        ProgressBarIncrementValue(progressBar, 10)
        clsActiveSync.SyncToMobileUser()


        'Sync Store Locations Table
        SetLabelText(lblStatus, "Syncing Store Locations table...   Please wait...")
        Application.DoEvents()
        ProgressBarIncrementValue(progressBar, 10)
        clsActiveSync.SyncToMobileStoreLocation()

        'Sync Pipe Transaction (From Mobile)
        SetLabelText(lblStatus, "Retrieving Pipe Transaction from device...    Please wait...")
        ' The Boolean from the pull is passed to RunWorkerCompleted through e.Result.
        e.Result = SynchFromMobilePipeTransaction()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, including when DoWork threw, in which case e.Error
    ''' is set.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        Cursor = Cursors.Default
        ' The bar is set to full only when every step completed without an error.
        If e.Error IsNot Nothing OrElse Not CBool(e.Result) Then
            lblStatus.Text = "Synchronization failed!"
        Else
            progressBar.Value = progressBar.Maximum
            lblStatus.Text = "Synchronization Completed!"
        End If
        ' Blocks the UI thread for 3 seconds before polling resumes and the bar is hidden.
        System.Threading.Thread.Sleep(3000)
        Me.tmrSync.Enabled = True
        progressBar.Visible = False
    End Sub

    Private Sub frmSyncDataMobileDevice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Caches the ActiveSync object in the shared x_Activesync before polling starts; the
        ' timer's first tick comes after 1 second.
        x_Activesync = x_rapi.ActiveSync
        lblStatus.Text = "Waiting for device... Try to re-plug in the device..."
        lblStatus.ForeColor = Color.Black

        progressBar.Visible = False
        tmrSync.Interval = 1000
        tmrSync.Enabled = True
        tmrSync.Start()


    End Sub

    ''' <summary>
    ''' The timer is disabled on entry and each of the three status branches re-enables it. Any
    ''' other g_DeviceSynchronised value, or an exception, leaves polling stopped.
    ''' </summary>
    Private Sub tmrSync_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSync.Tick
        Try
            tmrSync.Enabled = False

            If g_DeviceSynchronised = DeveiceConnStatus.Connected Then
                CheckConnection()
            ElseIf g_DeviceSynchronised = DeveiceConnStatus.JustDisconnected Then
                lblStatus.Text = "Waiting for device... Try to re-plug in the device..."
                lblStatus.ForeColor = Color.Black
                tmrSync.Enabled = True
            ElseIf g_DeviceSynchronised = DeveiceConnStatus.ProgramStart Then
                ' In the ProgramStart state, polling slows from 1 second to 5 seconds.
                tmrSync.Interval = 5000
                lblStatus.Text = "Waiting for device... Try to re-plug in the device..."
                lblStatus.ForeColor = Color.Black
                tmrSync.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' If already connected, it shows a green status. Otherwise it calls Connect and lets the next
    ''' tick check the result. An exception shows a message and leaves the timer disabled.
    ''' </summary>
    Private Sub CheckConnection()
        Try
            If x_rapi.Connected Then
                lblStatus.Text = "Device connected...."
                lblStatus.ForeColor = Color.Green
                tmrSync.Enabled = True
            Else
                x_rapi.Connect()
                tmrSync.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error: CheckConnection " & ex.Message)
        End Try

    End Sub

    Private Sub frmSyncDataMobileDevice_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The timer is stopped before disconnecting so that no tick calls CheckConnection or
        ' Connect afterwards.
        tmrSync.Enabled = False
        x_rapi.Disconnect()
    End Sub

    'Get the pipe transaction from the Mobile to Desktop
    Private Function SynchFromMobilePipeTransaction() As Boolean

        ' Returns True unless any step throws. A failure shows a message, skips the remaining rows
        ' and the cleanup delete, and returns False.
        Dim conSQL As Primeworks.DesktopSqlCe.SqlCeConnection = Nothing
        Dim DsPipeTransaction As DataSet = Nothing
        Dim strSQL As String
        Dim isSuccessful As Boolean = True

        Dim PipeTransactionID As Guid = System.Guid.Empty

        Try

            ' The params array built below follows this column order, so index 0 is
            ' PipeTransactionID, 6 to 8 are PipeCondition, TransactionDescription and
            ' ModeOfFailure, 12 is SyncedUTCDate and 13 is LocationID; reordering columns breaks
            ' the Insert and Update calls.
            strSQL = "SELECT [PipeTransactionID], " + _
                        " [ConnoteNo], " + _
                        "[PipeNumber], " + _
                        "[TransactionType], " + _
                        "[SourceLocationID], " + _
                        "[DestinationLocationID], " + _
                        "[PipeCondition], " + _
                        "[TransactionDescription], " + _
                        "[ModeOfFailure], " + _
                        "[UserID], " + _
                        "[TransactionDate], " + _
                        "[TransactionUTCDate], " + _
                        "[SyncedUTCDate], " + _
                        "[LocationID] " + _
                        "FROM " + _
                            "[PipeTransaction] " + _
                        " WHERE " + _
                            "[SyncedUTCDate] IS NULL"

            conSQL = openSqlCeConnection(g_strSqlCeConnString)

            DsPipeTransaction = returnDataset(conSQL, strSQL)

            Dim ctr As Integer = 0
            For Each dr As DataRow In DsPipeTransaction.Tables(0).Rows

                Dim cnt As Integer = DsPipeTransaction.Tables(0).Columns.Count
                ' With the 14 selected columns, this gives 14 parameters, indexed 0 to 13.
                Dim params(cnt - 1) As SqlParameter
                Dim dc As DataColumn
                For i As Integer = 0 To cnt - 1

                    dc = DsPipeTransaction.Tables(0).Columns(i)
                    Dim val = dr.Item(dc.ColumnName)
                    ' DBNull becomes Nothing so the parameter's Value is Nothing rather than
                    ' DBNull.Value.
                    If val Is System.DBNull.Value Then
                        val = Nothing
                    End If
                    params(i) = New SqlParameter("@" & dc.ColumnName, val)

                Next

                PipeTransactionID = CType(dr("PipeTransactionID"), System.Guid)

                ' An ID not already present is inserted with every column except SyncedUTCDate,
                ' which is passed as Nothing.
                If clsDBPipeTransaction.CheckPipeTrasactionExist(PipeTransactionID) = False Then

                    clsDBPipeTransaction.Insert(PipeTransactionID, _
                                                params(1).Value, _
                                                params(2).Value, _
                                                params(3).Value, _
                                                params(4).Value, _
                                                params(5).Value, _
                                                params(6).Value, _
                                                params(7).Value, _
                                                params(8).Value, _
                                                params(9).Value, _
                                                params(10).Value, _
                                                params(11).Value, _
                                                Nothing, _
                                                params(13).Value)
                Else

                    ' For an ID that already exists, only the condition, description and
                    ' failure-mode columns are updated.
                    Dim paramList As New List(Of SqlParameter)

                    paramList.Add(New SqlParameter("@PipeCondition", params(6).Value))
                    paramList.Add(New SqlParameter("@TransactionDescription", params(7).Value))
                    paramList.Add(New SqlParameter("@ModeOfFailure", params(8).Value))

                    clsDBPipeTransaction.Update(PipeTransactionID, paramList.ToArray)

                End If


                ' ctr is incremented after reporting, so with 4 rows the reports are 0, 20, 40 and
                ' 60, which the ProgressChanged handler shows as 15, 35, 55 and 75. An empty table
                ' never enters the loop, so the division by Rows.Count is not reached.
                bgWorker.ReportProgress(Convert.ToInt32(ctr * (80 / DsPipeTransaction.Tables(0).Rows.Count)))
                ctr += 1
                Threading.Thread.Sleep(150)
            Next


            Dim dateOneWeekBefore As DateTime = DateTime.Now
            dateOneWeekBefore = dateOneWeekBefore.AddDays(-8)

            ' Runs after all rows are copied and removes rows whose TransactionDate is more than 8
            ' days before the database's GETDATE(). It uses its own execution through the
            ' connection string, not conSQL.
            Dim strDeleteSQL As String = "DELETE FROM PipeTransaction WHERE TransactionDate < DATEADD(dd, -8, GETDATE())"
            SQLCEExecuteNonQuery(g_strSqlCeConnString, strDeleteSQL)

        Catch ex As Exception
            MessageBox.Show("Error SynchFromMobilePipeTransaction " & ex.Message)
            isSuccessful = False

        Finally

            ' Runs on both the success and failure paths. Each object is disposed only if it was
            ' created before any exception.
            If DsPipeTransaction IsNot Nothing Then
                DsPipeTransaction.Dispose()
            End If

            If conSQL IsNot Nothing Then conSQL.Dispose()

        End Try

        Return isSuccessful

    End Function


    Private Sub bgWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        ' Offsets the row percentage by 15; the bar is set to Maximum only in RunWorkerCompleted,
        ' and only on success.
        progressBar.Value = 15 + e.ProgressPercentage
    End Sub


End Class

''' <summary>
''' Reports menu screen for the tablet app. On load it shows the product name, version and logged-on
''' user, and a timer keeps status labels for modified data, last sync, sync status, Wi-Fi and sync
''' mode current from global settings. Menu handlers open the location, database and about dialogs
''' modally through the shared m_form field and dispose each one after it closes. Logout restarts
''' the whole application, exit asks for confirmation first, and the main-menu button closes this
''' form to return to whatever showed it.
''' </summary>
Public Class frmTabletMenuReports

    ''' <summary>
    ''' Holds only the dialog currently shown; each handler replaces it and disposes it after
    ''' ShowDialog returns, because a form shown modally is not disposed when it closes.
    ''' </summary>
    Private m_form As Form

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", _
            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmLocation
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmDatabaseConnection
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmAboutBox
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes Nothing for sender and e, which btnLogout_Click ignores.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restart relaunches the process, so the app starts over from launch instead of just
        ' closing this form.
        Application.Restart()
    End Sub
    Private Sub frmTabletMenuReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & "    Version - " & Application.ProductVersion
        lblUserName.Text = "Hi, " & g_strLogonShortName
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Me.Close()
    End Sub

    Private Sub btnDailyReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDailyReport.Click
        clsGeneralMethods.ShowMsg("Under Construction")
    End Sub

    Private Sub btnWeeklyReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeeklyReport.Click
        clsGeneralMethods.ShowMsg("Under Construction")
    End Sub

    Private Sub btnOutOfRangeReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutOfRangeReport.Click
        clsGeneralMethods.ShowMsg("Under Construction")
    End Sub

    Private Sub btnNonConformance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNonConformance.Click
        clsGeneralMethods.ShowMsg("Under Construction")
    End Sub

    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        ' Toggling Visible on each tick makes the label blink while data is modified; any other
        ' state hides it, so it cannot stay visible mid-blink.
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If

        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        ' Wi-Fi is checked again on every tick, so the label follows connection changes at the
        ' timer interval.
        If clsWifi.DetectWifi() Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = Color.Red
        End If

        ' Only the exact string "1" selects Auto; any other value, including an empty one, shows
        ' Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If
    End Sub

End Class

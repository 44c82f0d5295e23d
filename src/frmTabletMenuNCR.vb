''' <summary>
''' Serves as a tablet menu for NCR work that opens each task screen as a modal dialog and offers
''' exit and logout. Every dialog is created fresh and stored in m_form. ShowDialog blocks this form
''' until the user closes that dialog. On load, the title, logo and greeting are filled from shared
''' global settings. A timer then keeps refreshing the sync, Wi-Fi and data-modified indicators from
''' the same globals.
''' </summary>
Public Class frmTabletMenuNCR
    ''' <summary>
    ''' Holds only the most recently opened dialog; each open replaces the previous reference.
    ''' </summary>
    Private m_form As Form

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The application closes only on an explicit Yes; any other answer leaves it running.
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmLocation
        m_form.ShowDialog()
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmDatabaseConnection
        m_form.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmAboutBox
        m_form.ShowDialog()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing is passed for both arguments, which btnLogout_Click never reads.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ends the session by relaunching the whole application rather than closing just this
        ' form.
        Application.Restart()
   End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        ' Closes only this menu, unlike exit and logout, which end or restart the application.
        Me.Close()
    End Sub

    Private Sub frmTabletMenuNCR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        ' vbCrLf splits the caption into three stacked lines.
        btnStartNew.Text = "START NEW NCR" & vbCrLf & "+" & vbCrLf & "RE-OPEN NCR"
        lblUserName.Text = "Hi, " & g_strLogonShortName
    End Sub

    Private Sub btnCloseOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseOut.Click
        m_form = New frmTabletNCRCloseOutSearch(Nothing)
        m_form.ShowDialog()
    End Sub

    Private Sub btnStartNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartNew.Click
        m_form = New frmTabletNCRSearch(Nothing)
        m_form.ShowDialog()
    End Sub
    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        ' Toggling Visible on each tick makes the warning blink while data is modified; otherwise
        ' it is forced hidden.
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If

        ' Text is copied from the shared settings on every tick, so it lags changes by at most one
        ' timer interval.
        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        If clsWifi.DetectWifi Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = System.Drawing.Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = System.Drawing.Color.Red
        End If

        ' Only the exact string "1" shows Auto; any other value, including an empty one, shows
        ' Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If
    End Sub
End Class

''' <summary>
''' A tablet submenu that opens the pile coating touch-up, pile extension and pile welding search
''' screens, plus the location, database and about dialogs. Each handler creates its dialog in the
''' shared m_form field, shows it modally so this menu waits until it closes, and then disposes it.
''' On load the caption, logo and greeting come from global settings, and a timer keeps the status
''' labels current. Main menu only closes this form, logout restarts the application, and exit asks
''' for confirmation first.
''' </summary>
Public Class frmTabletMenuPileExtension
    ''' <summary>
    ''' Holds only the most recently opened dialog, because each handler reassigns it before
    ''' showing.
    ''' </summary>
    Private m_form As Form

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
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
        ' Nothing is passed for both arguments, since btnLogout_Click reads neither.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' btnExit_Click uses neither argument, so Nothing is passed for both.
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restart shuts the application down and launches a new instance, which is how logout
        ' takes the user back to the start.
        Application.Restart()
    End Sub

    Private Sub frmTabletMenuPileExtension_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = "Hi, " & g_strLogonShortName

        ' vbCrLf breaks the caption over two lines.
        btnCoatingTouchUp.Text = "PILE COATING" & vbCrLf & "TOUCH UP"
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Me.Close()
    End Sub

    Private Sub btnCoating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoatingTouchUp.Click
        m_form = New frmTabletCoatingSearch(Nothing)
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub btnPileExtension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectExtensionPiece.Click
        ' Welding opens the same search form, and only the string passed in differs.
        m_form = New frmTabletPileExtSearch("Pile Extension")
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub btnWelding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWelding.Click
        m_form = New frmTabletPileExtSearch("Pile Welding")
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            ' Flipping Visible on every tick makes the warning blink while data is modified; any
            ' other state keeps it hidden.
            lblDataModified.Visible = Not (lblDataModified.Visible)
        Else
            lblDataModified.Visible = False
        End If

        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        ' The Wi-Fi check runs on every tick, so the label follows changes in the connection.
        If clsWifi.DetectWifi() = True Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = Color.Red
        End If

        'syncing mode
        If g_strAutoSyncMode = "1" Then
            ' Only the exact value "1" means Auto, and any other value shows Manual.
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If
    End Sub

End Class

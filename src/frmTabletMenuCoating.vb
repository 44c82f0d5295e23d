''' <summary>
''' Main menu for coating work. Each button or menu item creates a child dialog, stores it in m_form
''' and shows it modally, and the three work screens are disposed once their dialog closes. Logout
''' and exit run through the button handlers and end in an application restart or exit. A timer
''' refreshes the status labels from global settings and a Wi-Fi check, so those labels change only
''' at the timer's interval.
''' </summary>
Public Class frmTabletMenuCoating

    ''' <summary>
    ''' Holds the dialog opened last; each handler overwrites it before showing its form.
    ''' </summary>
    Private m_form As Form

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'prompt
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
        ' Calls the logout handler directly, which ignores its Nothing arguments.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restarts the whole application instead of closing only this form, so all open forms and
        ' in-memory state are lost.
        Application.Restart()
    End Sub

    Private Sub frmTabletMenuCoating_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Main menu - " & Application.ProductName & "    Version - " & Application.ProductVersion
        ' g_strLogonShortName must be set before this form loads.
        lblUserName.Text = "Hi, " & g_strLogonShortName
        btnCoating.Text = "PILE COATING" & vbCrLf & "TOUCH UP"
    End Sub


    Private Sub btnMainMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Me.Close()
    End Sub

    Private Sub btnCoating_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCoating.Click
        m_form = New frmTabletCoatingSearch(Nothing)
        m_form.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here.
        m_form.Dispose()
    End Sub

    Private Sub btnPileExtension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPileExtension.Click
        ' The same search form serves extension and welding; only the caption string passed in
        ' differs.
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
            ' Flipping visibility on each tick makes the label blink while the data is modified.
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If

        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        If clsWifi.DetectWifi() Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = Color.Red
        End If

        ' Only the exact string "1" means auto mode; any other value shows Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If

    End Sub
End Class

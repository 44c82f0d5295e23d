''' <summary>
''' A tablet menu form that shows or hides its buttons from a menu configuration table and opens a
''' modal pile-testing dialog for the chosen test type. On load it sets the title, logo and
''' greeting, then applies the menu configuration. Seven test buttons build a frmTabletPileTesting
''' with their own PileTestingType, show it modally, then dispose it; m_frm always holds the most
''' recently opened dialog. A timer refreshes the modified-data warning, the sync details, the Wi-Fi
''' state and the sync mode from shared settings on every tick.
''' </summary>
Public Class frmTabletMenuPileTesting

#Region "Variables"
    ''' <summary>
    ''' Shared by every handler that opens a dialog and reassigned before each use, so it never
    ''' refers to an earlier dialog once a new one opens.
    ''' </summary>
    Dim m_frm As Form
#End Region

#Region "Functions"

    Private Sub ShowHideMenu()

        ' Only buttons placed directly in panMenu are checked; other controls and buttons inside
        ' nested containers keep their designer visibility.
        For Each ctl As Control In panMenu.Controls
            If TypeOf ctl Is Button Then
                Try
                    ' The config key is built by removing every "btn" from the name and prefixing
                    ' "m", so btnPDA looks up MenuName = 'mPDA'. If no row matches, the (0) index
                    ' throws, the empty Catch swallows it, and the button stays as designed.
                    ctl.Visible = CBool(g_DPSMenuTabConfig.Select("MenuName = '" & "m" & ctl.Name.Replace("btn", "") & "'")(0).Item("IsActive"))
                Catch ex As Exception
                End Try
            End If
        Next

    End Sub

#End Region

#Region "Button Click Events"
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs)
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub


    Private Sub LocationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        m_frm = New frmLocation()
        m_frm.ShowDialog()
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        m_frm = New frmDatabaseConnection()
        m_frm.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        m_frm = New frmAboutBox()
        m_frm.ShowDialog()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Passing Nothing works because neither the logout nor the exit handler reads its
        ' arguments.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(sender As System.Object, e As System.EventArgs)
        ' Restart closes this instance and starts a new one instead of returning to any form in
        ' this process.
        Application.Restart()

    End Sub
#End Region

#Region "Form Load"
    Private Sub frmTabletMenuPileTesting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The title joins the product name, the configured version name and the assembly's product
        ' version.
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion

        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = "Hi, " & g_strLogonShortName
        ' Runs in Load so the menu visibility is applied before the form is first shown.
        ShowHideMenu()

    End Sub
#End Region

    Private Sub btnInstallationIssues_Click(sender As System.Object, e As System.EventArgs)
        clsGeneralMethods.ShowMsg("Under Construction. Quoting")
    End Sub


    Private Sub tmrShowWarning_Tick(sender As Object, e As System.EventArgs) Handles tmrShowWarning.Tick
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            ' Flipping Visible on every tick makes the warning blink while data stays modified;
            ' otherwise it is forced hidden.
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If

        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        ' Wi-Fi is detected again on every tick, so the label follows changes in the connection
        ' without a manual refresh.
        If clsWifi.DetectWifi Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = Color.Red
        End If

        ' Only the exact string "1" shows Auto; any other value, including an empty one, shows
        ' Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If
    End Sub

    Private Sub btnIndicatorPiles_Click(sender As System.Object, e As System.EventArgs) Handles btnIndicatorPiles.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.IndicatorPiles)
        m_frm.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so each test
        ' dialog is disposed here once it returns.
        m_frm.Dispose()
    End Sub

    Private Sub btnPDA_Click(sender As System.Object, e As System.EventArgs) Handles btnPDA.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.PDA)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnPDAReStrike_Click(sender As System.Object, e As System.EventArgs) Handles btnPDAReStrike.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.PDAReStrike)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnPDAEndOfDrive_Click(sender As System.Object, e As System.EventArgs) Handles btnPDAEndOfDrive.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.PDAEndOfDrive)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnCompression_Click(sender As System.Object, e As System.EventArgs) Handles btnCompression.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.Compression)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnTensile_Click(sender As System.Object, e As System.EventArgs) Handles btnTensile.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.Tensile)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnLateral_Click(sender As System.Object, e As System.EventArgs) Handles btnLateral.Click
        m_frm = New frmTabletPileTesting(frmTabletPileTesting.PileTestingType.Lateral)
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnMainMenu_Click(sender As Object, e As EventArgs) Handles btnMainMenu.Click
        ' Closes only this menu form; logout and exit use the restart and exit handlers instead.
        Me.Close()
    End Sub
End Class

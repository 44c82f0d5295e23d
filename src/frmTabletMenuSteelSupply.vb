''' <summary>
''' Shows a tablet menu: on load it fills the title, logo, greeting and the transfer button's yard
''' name from global settings, and its buttons open modal dialogs or close, restart or exit the
''' application. The field m_frm holds whichever dialog is open; each handler creates it, shows it
''' modally and disposes it before returning. A timer refreshes the status labels for unsaved data,
''' last sync, sync status, Wi-Fi and sync mode. ShowHideMenu sets each panel button's visibility
''' from the menu configuration table.
''' </summary>
Public Class frmTabletMenuSteelSupply
    Dim m_frm As Form

    Private Sub ShowHideMenu()
        For Each ctr As Control In panMenu.Controls
            If TypeOf ctr Is Button Then

                Try
                    ' The lookup name is "m" plus the button name without "btn", so
                    ' btnTransferInto looks up 'mTransferInto'. IsActive comes from the first
                    ' matching row. If no row matches, indexing (0) throws, the Catch ignores it,
                    ' and the button keeps its current visibility.
                    ctr.Visible = CBool(g_DPSMenuTabConfig.Select("MenuName = 'm" & ctr.Name.Replace("btn", "") & "'")(0).Item("IsActive"))


                Catch ex As Exception

                End Try
            End If
        Next

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = vbYes Then
            Application.Exit()
        End If
    End Sub

    Private Sub btnTransferIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferInto.Click
        m_frm = New frmTabletTransferIn("Transfer In")
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmLocation
        m_frm.ShowDialog()
        m_frm.Dispose()
        ' The text is rebuilt in full rather than appended to, because the chosen location may
        ' have changed while the dialog was open.
        btnTransferInto.Text = "TRANSFER INTO " & g_strCurrentLocationName.ToUpper & " YARD"

    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmDatabaseConnection
        m_frm.ShowDialog()
        m_frm.Dispose()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmAboutBox
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

   
    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Nothing arguments are passed on but never read by the button handler.
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Restart()
       
    End Sub

    Private Sub frmTabletMenuSteelSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        ' This appends to the button's existing text, so the yard name follows whatever label the
        ' button already shows.
        btnTransferInto.Text &= " " & g_strCurrentLocationName.ToUpper & " YARD"

        lblUserName.Text = "Hi, " & g_strLogonShortName
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Me.Close()
    End Sub

    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            ' Flipping visibility on every tick makes the warning blink while data is modified.
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If
        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        If clsWifi.DetectWifi = True Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = System.Drawing.Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = System.Drawing.Color.Red
        End If

        ' Any value other than "1" shows Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If
    End Sub
End Class

''' <summary>
''' The form is the tablet's main menu. On load it sets the title, logo and greeting, and asks for a
''' location if none is stored. It then turns on work-area buttons from the user's role rows and
''' hides or shows panel buttons from the database menu configuration. Most buttons and menu items
''' open another form as a modal dialog through the shared m_frm field. A timer keeps the
''' modified-data warning and the sync and Wi-Fi labels current from global settings. Logout
''' restarts the application, and exit asks for confirmation before quitting.
''' </summary>
Public Class frmTabletMenuMain

    ''' <summary>
    ''' Holds the dialog most recently opened by any handler. Dialogs are modal, so only one is in
    ''' use at a time, and each handler overwrites the field.
    ''' </summary>
    Private m_frm As Form
    ''' <summary>
    ''' Fills the global g_DPSMenuTabConfig for the configured MenuConfigID, then applies it to the
    ''' panel buttons. It must run before ShowHideMenu, which reads that table.
    ''' </summary>
    Private Sub LoadDPSMenu()

#Region "UPDATE MENU"
        Dim prmMenuConfigID As SqlClient.SqlParameter = New SqlClient.SqlParameter("@MenuConfigID", g_DPSConfiguration.MenuConfigID)
        g_DPSMenuTabConfig = clsDBzMenuTabConfig.GetDataTable(New SqlClient.SqlParameter() {prmMenuConfigID})
        If g_DPSMenuTabConfig.Rows.Count = 0 Then
            ' Application.Exit returns to this method rather than stopping it, so ShowHideMenu
            ' still runs. With zero rows every lookup there throws and is caught, and no button
            ' changes.
            MessageBox.Show("There is no menu configuration for DPS version ID " & g_AppSettings.DPSVersionID.ToString & " - Menu ID " & g_DPSConfiguration.MenuConfigID.ToString & vbNewLine & "Please correct it. Application is going to shutdown.", "Error")
            Application.Exit()
        End If

        ShowHideMenu()
#End Region
    End Sub
    ''' <summary>
    ''' Sets the visibility of each Button directly in panMenu from the IsActive column of its
    ''' configuration row.
    ''' </summary>
    Private Sub ShowHideMenu()

        For Each ctrl As Control In panMenu.Controls
            If TypeOf ctrl Is Button Then
                Try
                    ' Builds the row name from the button name with every "btn" removed and an "m"
                    ' added, so btnCutOff selects MenuName = 'mCutOff'. Only the first matching
                    ' row is used. If no row matches, or IsActive cannot be read as a Boolean, the
                    ' exception is swallowed and the button keeps its current visibility.
                    ctrl.Visible = CBool(g_DPSMenuTabConfig.Select("MenuName = 'm" & ctrl.Name.Replace("btn", "") & "'")(0)("IsActive"))
                Catch ex As Exception
                End Try

            End If
        Next
    End Sub


    Private Sub btnMatchingPile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmTabletMatchingPipe
        m_frm.ShowDialog()
    End Sub
    Private Sub btnPileSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmPileScheduleView(Nothing)
        m_frm.ShowDialog()

    End Sub
    Private Sub btnReOpenPile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmTabletReOpenPileSearch(Nothing)
        m_frm.ShowDialog()

    End Sub
    Private Sub btnReDrivePile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmTabletMenuMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title shows the product name, the DPS version name and the assembly's product
        ' version.
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblTitle.Text = g_AppSettings.DPSVersionName
        ' Under Mono a label draws no text line taller than itself, and the fonts run taller there.
        lblTitle.Height = Math.Max(lblTitle.Height, lblTitle.PreferredHeight)

        'CHECK LOCATION
        If g_strCurrentLocationID = String.Empty Or g_strCurrentLocationName = String.Empty Then
            ' Runs when either the location ID or the location name is empty. The location dialog
            ' is shown modally and disposed before the role query, because ShowDialog hides a form
            ' on close but does not dispose it.
            m_frm = New frmLocation
            m_frm.ShowDialog()
            m_frm.Dispose()
        End If

        Dim prmUserID As New SqlClient.SqlParameter("@UserID", g_guidUserLogonID)
        ' Returns one row per role of the logged-on user. Roles add up across rows, since this
        ' loop only ever sets Enabled to True.
        Dim UserRole As DataTable = clsDBUserPrivilages.GetDataTable(New SqlClient.SqlParameter() {prmUserID})
        'ARRANGE
        For Each dr As DataRow In UserRole.Rows

            ' Guid.ToString gives the lowercase hyphenated form, so it matches these lowercase
            ' literals. A role that matches no case enables nothing. The CTO case enables all
            ' seven work buttons, and each other case enables one.
            Select Case CType(dr("RoleID"), Guid).ToString
                Case Is = "19f5ff5c-9a6f-4fe0-ba2c-ff21fa28aada" 'CTO
                    btnSteelPipeSupply.Enabled = True
                    btnPreDrill.Enabled = True
                    btnPileDriving.Enabled = True
                    btnPileExtension.Enabled = True
                    btnCutOff.Enabled = True
                    btnCoatingRepair.Enabled = True
                    btnPileTesting.Enabled = True
                Case Is = "818b87dc-3d69-4c37-91f0-bc0977015b14" 'SteelSupply
                    btnSteelPipeSupply.Enabled = True

                Case Is = "2e583db3-f00f-4f08-a837-b309cdc1f945" 'PreDrill
                    btnPreDrill.Enabled = True

                Case Is = "ecde8252-a491-4279-a24f-fd0034ecde0e" 'PileDriving
                    btnPileDriving.Enabled = True

                Case Is = "d6df69e5-dea6-4f2c-96bf-a86899f01f34" 'ExtensionSupply
                    btnPileExtension.Enabled = True

                Case Is = "1439b858-24fc-46e0-97c9-416141d6e5f3" 'CutOff
                    btnCutOff.Enabled = True

                Case Is = "36edcca1-5029-453b-b6b2-44c2aaa9f29e" 'CoatingRepair
                    btnCoatingRepair.Enabled = True

                Case Is = "e9fbb69e-7cdc-4461-afe2-c178f9cf2bc1" 'PileTesting
                    btnPileTesting.Enabled = True

            End Select

        Next
        lblUserName.Text = "Hi, " & g_strLogonShortName

        ' Runs after enablement, so visibility from the menu configuration is applied on top of
        ' it. A button can be enabled by role and still be hidden.
        LoadDPSMenu()
    End Sub


    ''' <summary>
    ''' Also reached from ExistToolStripMenuItem with Nothing arguments, which is harmless because
    ''' neither argument is read.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
        Return
    End Sub

    Private Sub btnTransferIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmTabletTransferIn(Nothing)
        m_frm.ShowDialog()

    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationToolStripMenuItem.Click, LocationToolStripMenuItem1.Click
        m_frm = New frmLocation
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseToolStripMenuItem.Click, DatabaseToolStripMenuItem1.Click
        m_frm = New frmDatabaseConnection
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click, AboutToolStripMenuItem1.Click
        m_frm = New frmAboutBox
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click, LogoutToolStripMenuItem1.Click
        btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExistToolStripMenuItem.Click
        btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        If clsGeneralMethods.ShowMsg("Are you sure you want to log out?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Application.Restart closes this instance and starts a new one, which drops the
            ' current logon state held in memory.
            Application.Restart()
        End If
        Return
    End Sub

    Private Sub btnPreDrill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreDrill.Click
        ' Clearing the flag and saving it stops the blinking warning shown by tmrShowWarning_Tick.
        g_AppSettings.DataMofified = eDataModified.NotModified
        g_AppSettings.SaveSettings()
        m_frm = New frmTabletPreDrillingSearch(Nothing)
        m_frm.ShowDialog()
        m_frm.Dispose()

    End Sub


    Private Sub btnSteelSupply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSteelPipeSupply.Click
        ' Setting the flag to Modified and saving it makes the timer start blinking
        ' lblDataModified.
        g_AppSettings.DataMofified = eDataModified.Modified
        g_AppSettings.SaveSettings()
        m_frm = New frmTabletMenuSteelSupply
        m_frm.ShowDialog()
        m_frm.Dispose()

    End Sub

    Private Sub btnPileDriving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPileDriving.Click
        m_frm = New frmTabletMenuDriving
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnPileExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPileExtension.Click
        m_frm = New frmTabletMenuPileExtension
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnCleanOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_frm = New frmTabletPileCleanOutSearch
        m_frm.ShowDialog()
    End Sub

    Private Sub btnCutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCutOff.Click
        m_frm = New frmTabletPileCutOffSearch(Nothing)
        m_frm.ShowDialog()
        m_frm.Dispose()

    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPileTesting.Click
        m_frm = New frmTabletMenuPileTesting
        m_frm.ShowDialog()
        m_frm.Dispose()

    End Sub

    Private Sub btnCoatingRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoatingRepair.Click
        m_frm = New frmTabletMenuCoating
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    ''' <summary>
    ''' Because each tick flips lblDataModified while data is marked Modified, the label blinks with
    ''' a full cycle of two timer intervals. For any other flag value the label is hidden. The sync
    ''' labels, Wi-Fi check and sync mode are refreshed on every tick.
    ''' </summary>
    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            lblDataModified.Visible = Not (lblDataModified.Visible)
        Else
            lblDataModified.Visible = False
        End If
        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus


        If clsWifi.DetectWifi Then
            lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            lblWifiStatus.Text = "Disconnected"
            lblWifiStatus.ForeColor = Color.Red
        End If

        ' Only the exact string "1" counts as automatic sync. Any other value, including empty,
        ' shows Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            lblSyncMode.Text = "Manual"
        End If

    End Sub

    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem1.DropDownOpening, ConfigurationToolStripMenuItem.DropDownOpening, MyProfileToolStripMenuItem.DropDownOpening, HelpToolStripMenuItem1.DropDownOpening
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Static makes one font per handler, created on first use and shared by all four top-level
        ' items. The item being opened grows to 20 points while its drop-down is open.
        Static fntLarge As New Drawing.Font("Microsoft Sans Serif", 20)
        tsmi.Font = fntLarge
    End Sub

    Private Sub ToolStripMenuItem_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem1.DropDownClosed, ConfigurationToolStripMenuItem.DropDownClosed, MyProfileToolStripMenuItem.DropDownClosed, HelpToolStripMenuItem1.DropDownClosed
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Puts the item back to 12 points when its drop-down closes, using a second shared static
        ' font.
        Static fntNormal As New Drawing.Font("Microsoft Sans Serif", 12)
        tsmi.Font = fntNormal
    End Sub


    Private Sub SyncToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncToolStripMenuItem.Click
        m_frm = New frmTabletSyncDataSettings
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    Private Sub btnManualSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManualSync.Click
        m_frm = New frmTabletSyncData
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub

    ''' <summary>
    ''' Runs only when Enabled actually changes. A work button whose Enabled is never changed keeps
    ''' the colour set at design time. Enabled buttons take the highlight colour, and disabled ones
    ''' take the normal control colour.
    ''' </summary>
    Private Sub buttonEnableChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoatingRepair.EnabledChanged, btnCutOff.EnabledChanged, btnPileDriving.EnabledChanged, btnPileExtension.EnabledChanged, btnPileTesting.EnabledChanged, btnPreDrill.EnabledChanged, btnSteelPipeSupply.EnabledChanged
        Dim btn As Button = CType(sender, Button)
        If btn.Enabled Then
            btn.BackColor = SystemColors.Highlight
        Else
            btn.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        m_frm = New frmTabletUserChangePass
        m_frm.ShowDialog()
        m_frm.Dispose()
    End Sub
End Class

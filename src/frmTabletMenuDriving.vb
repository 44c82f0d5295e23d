''' <summary>
''' A menu screen that sends the tablet user to the pile driving workflows. On load it sets the
''' title, logo and greeting, and it hides buttons according to the menu configuration table. Each
''' navigation handler builds a child form into the shared field m_form, shows it modally, and
''' disposes it once the dialog closes, so only one child is open at a time. A timer keeps the
''' modified-data, sync, Wi-Fi and sync-mode labels current.
''' </summary>
Public Class frmTabletMenuDriving
    ''' <summary>
    ''' Holds the current modal child form; each handler overwrites it just before calling
    ''' ShowDialog.
    ''' </summary>
    Dim m_form As Form

    Private Sub ShowHideMenu()
        For Each ctr As Control In panMenu.Controls
            If TypeOf ctr Is Button Then
                Try
                    ' Button names map to menu names by dropping "btn" and adding "m", so
                    ' btnReDrive looks up MenuName 'mReDrive'. The first matching row's IsActive
                    ' sets visibility. If no row matches, indexing (0) throws, the empty Catch
                    ' swallows it, and the button keeps its designer visibility.
                    ctr.Visible = CBool(g_DPSMenuTabConfig.Select("MenuName = 'm" & ctr.Name.Replace("btn", "") & "'")(0)("IsActive"))
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

#Region " Menu Proc  "

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Kill application completedly among processes
        If clsGeneralMethods.ShowMsg("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Exit only runs when the user answers Yes; any other answer leaves the menu open.
            Application.Exit()
        End If
    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmLocation
        m_form.ShowDialog()
        ' Dispose follows ShowDialog because a form shown modally is hidden, not disposed, when it
        ' closes.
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
        ' Nothing is passed because btnLogout_Click never reads its arguments.
        Call btnLogout_Click(Nothing, Nothing)
    End Sub

    Private Sub ExistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call btnExit_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Logout, return to login form
        Call Application.Restart()
    End Sub

    Private Sub btnBackfill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_form = New frmTabletPileCleanOutSearch
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Me.Close()
    End Sub

#End Region

    Private Sub btnStartNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartNew.Click
        ' The configured version picks which start form opens: matching pipe for one version, pile
        ' inspection for the other.
        Select Case g_DPSConfiguration.DPSVersionID
            Case eDPSVersion.Ixdavex
                m_form = New frmTabletMatchingPipe
            Case eDPSVersion.Garviza
                m_form = New frmTabletPileInspection
        End Select

        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub btnReDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReDrive.Click
        m_form = New frmTabletReDriveSearch(Nothing)
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub btnReStrike_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReStrike.Click
        m_form = New frmTabletReStrikeSearch(Nothing)
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub frmTabletMenuDriving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath

        ' vbCrLf splits the caption over three lines on the button.
        btnStartNew.Text = "START NEW PILE" & vbCrLf & "+" & vbCrLf & "RE-OPEN PILE"
        lblUserName.Text = "Hi, " & g_strLogonShortName
        Call Me.ShowHideMenu()
    End Sub

    Private Sub btnInstallationIssues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstallationIssues.Click
        m_form = New frmTabletDrivingDailyReview("")
        m_form.ShowDialog()
        m_form.Dispose()
    End Sub

    Private Sub tmrShowWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowWarning.Tick
        If g_AppSettings.DataMofified = eDataModified.Modified Then
            ' Toggling on each tick makes the warning blink while data is modified, at the timer's
            ' interval.
            lblDataModified.Visible = Not lblDataModified.Visible
        Else
            lblDataModified.Visible = False
        End If

        lblLastSycned.Text = g_AppSettings.LastSynced
        lblSyncingStatus.Text = g_AppSettings.SyncStatus

        If clsWifi.DetectWifi Then
            Me.lblWifiStatus.Text = "Connected"
            lblWifiStatus.ForeColor = Color.Green
        Else
            Me.lblWifiStatus.Text = "Disconnected"
            Me.lblWifiStatus.ForeColor = Color.Red
        End If

        ' Only the string "1" means auto sync; any other value is shown as Manual.
        If g_strAutoSyncMode = "1" Then
            lblSyncMode.Text = "Auto"
        Else
            Me.lblSyncMode.Text = "Manual"
        End If

    End Sub
End Class

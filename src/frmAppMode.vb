' Lets the user choose between local-stores and tablet mode and pick a DPS version, then stores
' both in the shared settings. On load, the radio buttons are preset from the current global mode
' and the version list from the saved version. OK checks the version, saves both choices and then
' updates the global mode. Close ends the application.
Partial Class frmAppMode

    Private Sub LoadDPSVersion()

        Dim dt As DataTable

        dt = clsDBzDPSVersion.GetDataTable()

        cboAppVersion.DataSource = dt
        cboAppVersion.DisplayMember = "DPSVersionName"
        cboAppVersion.ValueMember = "DPSVersionID"

        ' Set after binding, so the saved version is preselected from the loaded rows.
        cboAppVersion.SelectedValue = g_AppSettings.DPSVersionID
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The first row of the version list ("Select") and no selected row count as no choice
        ' and are refused, so nothing is saved.
        If cboAppVersion.SelectedIndex <= 0 Then
            MessageBox.Show("Please select DPS version", "Error")
            Exit Sub
        End If

        If rdbLocalMode.Checked = True Then
            g_AppSettings.AppMode = ApplicationMode.LocalStores
        Else
            g_AppSettings.AppMode = ApplicationMode.Tablet
        End If

        MyAppSettingsModule.g_AppSettings.DPSVersionID = cboAppVersion.SelectedValue
        MyAppSettingsModule.g_AppSettings.DPSVersionName = cboAppVersion.Text

        g_AppSettings.SaveSettings()

        ' The global mode changes only after the settings are saved.
        g_ApplicationMode = g_AppSettings.AppMode

        Me.DialogResult = Windows.Forms.DialogResult.Yes


    End Sub


    Private Sub frmAppMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strappMode As String

        Me.Text = "Logon - " & Application.ProductName & "    Version - " & Application.ProductVersion
        lblMsg.Text = lblMsg.Text + "              " + My.Application.Info.Copyright

        strappMode = g_ApplicationMode

        ' Only "0" selects local mode; any other value, including empty, selects tablet.
        Select Case strappMode

            Case "0"
                rdbLocalMode.Checked = True
            Case Else
                rdbTablet.Checked = True
        End Select

        LoadDPSVersion()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Exits the whole application without saving anything.
        Application.[Exit]()
    End Sub


End Class

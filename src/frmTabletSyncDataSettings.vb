''' <summary>
''' The tablet's sync settings: the auto sync mode (kept in the settings) and the web service the
''' sync goes through (kept in zConfiguration).
''' </summary>
Public Class frmTabletSyncDataSettings

    Private Sub frmTabletSyncDataSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load shows the values currently held in the globals. LoadConfiguration fills those
        ' globals from the configuration row and the saved settings.
        chkAutoSync.Checked = g_strAutoSyncMode
        txtWebServiceURI.Text = g_strWebServiceURI
        txtWebServiceUserName.Text = g_strWebServiceUser
        txtWebServicePassword.Text = g_strWebServicePass
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The three fields are checked in screen order after trimming. The first blank one
            ' stops the save before any global or stored value changes.
            If txtWebServiceURI.Text.Trim().Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Web Service URI!")
                Exit Sub
            End If

            If txtWebServiceUserName.Text.Trim().Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Web Service Username!")
                Exit Sub
            End If

            If txtWebServicePassword.Text.Trim().Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Web Service Password!")
                Exit Sub
            End If

            ' The globals change before the database update. If the update throws, the message is
            ' shown and the form stays open, with the globals already holding the new values.
            g_strWebServiceURI = txtWebServiceURI.Text.Trim()
            g_strWebServiceUser = txtWebServiceUserName.Text.Trim()
            g_strWebServicePass = txtWebServicePassword.Text.Trim()

            Dim lstPara As New List(Of Data.SqlClient.SqlParameter)
            lstPara.Add(New Data.SqlClient.SqlParameter("@WebServiceURI", g_strWebServiceURI))
            lstPara.Add(New Data.SqlClient.SqlParameter("@WebServiceUser", g_strWebServiceUser))
            lstPara.Add(New Data.SqlClient.SqlParameter("@WebServicePass", g_strWebServicePass))
            ' Only the configuration row that is loaded now is updated.
            clsDBzConfiguration.Update(g_DPSConfiguration.ConfigID, lstPara.ToArray)

            ' The auto sync mode goes to the local settings file, after the web service values
            ' reach the database.
            g_strAutoSyncMode = chkAutoSync.Checked
            g_AppSettings.AutoSyncMode = g_strAutoSyncMode
            g_AppSettings.SaveSettings()

            clsGeneralMethods.ShowMsg("Saved successfully!")
            Me.Close()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

End Class

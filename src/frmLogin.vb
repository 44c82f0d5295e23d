''' <summary>
''' Logon of a user from the Users table. OK means the user is logged on and the g_*Logon* globals
''' hold who it is; Close returns Cancel.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Logon - " & Application.ProductName & "    Version - " & g_AppSettings.DPSVersionName & " " & Application.ProductVersion
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
    End Sub

    ''' <summary>
    ''' The user name is trimmed before the empty check and the lookup, but the password is passed
    ''' exactly as typed. A blank name stops here, before any database call.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim strUserName As String = txtUserName.Text.Trim()

        If strUserName.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please Enter User Name.")
            txtUserName.Focus()
            Exit Sub
        End If

        Try
            ' Only a row whose user name and password both match comes back.
            Dim dtUser As DataTable = clsDBUsers.GetUserInfo(strUserName, txtPassword.Text)
            ' When no row matches, the form stays open, and the password is selected so that the
            ' next entry replaces it.
            If dtUser.Rows.Count = 0 Then
                clsGeneralMethods.ShowMsg("Invalid User Name or Password. Re-Enter it please.")
                txtPassword.SelectAll()
                txtPassword.Focus()
                Exit Sub
            End If

            Dim drUser As DataRow = dtUser.Rows(0)
            ' A null IsActive counts as inactive. DialogResult is not set, so the dialog stays
            ' open.
            If IsDBNull(drUser("IsActive")) OrElse Not CBool(drUser("IsActive")) Then
                clsGeneralMethods.ShowMsg("This user is not active. Please contact your administrator.")
                Exit Sub
            End If

            ' These globals are filled before DialogResult becomes OK, so a caller that sees OK
            ' can read who logged on. The short name is the first name only. The full name is
            ' trimmed, so a blank last name leaves no trailing space.
            g_guidUserLogonID = CType(drUser("UserID"), Guid)
            g_strLogonFirstName = drUser("FirstName") & ""
            g_strLogonLastName = drUser("LastName") & ""
            g_strLogonShortName = g_strLogonFirstName
            g_strLogonFullName = (g_strLogonFirstName & " " & g_strLogonLastName).Trim()
            g_strUserPassword = drUser("Password") & ""

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Any failure, such as the lookup throwing or a UserID that is not a Guid, is shown
            ' here, and the dialog stays open.
            MessageBox.Show("frmLogin (btnLogin_Click) - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On the tablet the fields are filled through the on-screen keyboard.
    ''' </summary>
    Private Sub txtUserName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.Click
        ' Outside Tablet mode a click does nothing extra, and the field is typed into normally.
        If g_ApplicationMode <> ApplicationMode.Tablet Then Exit Sub
        Using key As New frmKeypadAlpha("Enter User Name:")
            key.Value = txtUserName.Text
            ' The keypad's value is copied back only on OK, so Cancel keeps the old text.
            If key.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtUserName.Text = key.Value
            End If
        End Using
    End Sub

    Private Sub txtPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Click
        If g_ApplicationMode <> ApplicationMode.Tablet Then Exit Sub
        Using key As New frmKeypadAlpha("Enter Password:", True)
            key.Value = txtPassword.Text
            If key.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPassword.Text = key.Value
            End If
        End Using
    End Sub

End Class

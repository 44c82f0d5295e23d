' A Windows form for choosing the SQL Server connection the program uses. It lists servers and
' databases through SMO, can test a connection, and saves the connection string. Load reads the
' saved string back into the fields. btnTest and btnSave check the same four fields in the same
' order and build the string the same way, with a SQL login and password. A caller shown this form
' with ShowDialog gets Yes once the settings are saved, or No from the exit button.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Public Class frmDatabaseConnection

    ''' <summary>
    ''' Takes the version passed to the one-argument constructor and stays empty when the form is
    ''' built with New().
    ''' </summary>
    Dim m_SoftwareVersion As String = ""

    Private WithEvents brsFile As New OpenFileDialog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal SWVer As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_SoftwareVersion = SWVer
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Fills the fields from the saved string, so reopening the form shows the last saved
    ''' connection.
    ''' </summary>
    Private Sub frmDatabaseConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' The saved string is read back by SqlConnectionStringBuilder, which takes off the quotes
            ' that btnSave's builder puts round a value holding ';', '=', a quote or a space.
            Dim scbSaved As New SqlConnectionStringBuilder(g_AppSettings.ConnectionString)

            ' A key the saved string lacks comes back as an empty string, so that field starts
            ' blank.
            cmbServerNames.Text = scbSaved.DataSource
            cmbDatabaseNames.Text = scbSaved.InitialCatalog
            txtLogin.Text = scbSaved.UserID
            txtPassword.Text = scbSaved.Password


        Catch ex As Exception
            ' A malformed saved string makes the builder throw, so this message shows and all four
            ' fields stay blank.
            MessageBox.Show("frmDatabaseConnection (frmDatabaseConnection_Load) - " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Checks run server, database, login, then password, and the first empty field stops the save
    ''' with a message. A value of only spaces passes, because IsNullOrEmpty does not trim.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            If String.IsNullOrEmpty(cmbServerNames.Text) Then
                MessageBox.Show("You have not select a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(cmbDatabaseNames.Text) Then
                MessageBox.Show("You have not select a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtLogin.Text) Then
                MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            If String.IsNullOrEmpty(txtPassword.Text) Then
                MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim Servername As String = cmbServerNames.Text
            Dim DatabaseName As String = cmbDatabaseNames.Text
            Dim LoginName As String = txtLogin.Text
            Dim Password As String = txtPassword.Text
            Dim ConnectionString As String

            ' The builder quotes a value that holds ';', '=', a quote or a space, so it stays one
            ' value; the Load handler reads it back the same way. For example, server SRV1 and
            ' database Piles give "Data Source=SRV1;Initial Catalog=Piles;Persist Security
            ' Info=True;User ID=...;Password=...".
            ConnectionString = (New SqlConnectionStringBuilder With {.DataSource = Servername, .InitialCatalog = DatabaseName, .PersistSecurityInfo = True, .UserID = LoginName, .Password = Password}).ConnectionString

            ' Settings are written before the global is set, so if SaveSettings throws, the global
            ' and DialogResult keep their old values and the form stays open.
            g_AppSettings.ConnectionString = ConnectionString
            g_AppSettings.SaveSettings()


            ' Keeps a copy of the new string in the global, so the rest of the program can use it
            ' without reading the settings again.
            g_strConnectionString = ConnectionString


            ' Setting DialogResult closes the modal form and hands Yes back to the ShowDialog
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (btnSave_Click) - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hooked to Click, not CheckedChanged. An empty string assigned to the Char property becomes
    ''' the null character, which makes the TextBox show plain text.
    ''' </summary>
    Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowText.Click

        If chkShowText.Checked = True Then
            'report the password as intended
            txtPassword.PasswordChar = ""
        Else
            'display asterisks instead
            txtPassword.PasswordChar = "*"
        End If

    End Sub


    Private Sub btnExitProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitProgram.Click
        ' Closes the modal form with No, leaving the saved settings and the global unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Reads a whole text file into one string. On any failure it shows the error and returns the
    ''' exception's message text in place of the contents.
    ''' </summary>
    Public Function GetFileContents(ByVal strFullPath As String) As String

        Dim strContents As String
        Dim objReader As IO.StreamReader

        Try
            objReader = New System.IO.StreamReader(strFullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents

        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (GetFileContents) - " & ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Passing False to EnumAvailableSqlServers asks for servers on the network, not only local
    ''' ones. The list is cleared only after enumeration succeeds, so an error keeps the old items.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dtServers As DataTable = SmoApplication.EnumAvailableSqlServers(False)
            cmbServerNames.Items.Clear()
            For Each drServer As DataRow In dtServers.Rows
                ' Takes each row's "Server" column as the name shown in the drop-down.
                cmbServerNames.Items.Add(drServer("Server").ToString())
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether or not enumeration failed, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same checks and the same connection string as btnSave, but stores nothing. It only
    ''' reports whether Open succeeded.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        Dim sqlConnection1 As SqlConnection = Nothing

        If String.IsNullOrEmpty(cmbServerNames.Text) Then
            MessageBox.Show("You have not select/enter a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(cmbDatabaseNames.Text) Then
            MessageBox.Show("You have not select/enter a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtLogin.Text) Then
            MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtPassword.Text) Then
            MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Servername As String = cmbServerNames.Text
        Dim DatabaseName As String = cmbDatabaseNames.Text
        Dim LoginName As String = txtLogin.Text
        Dim Password As String = txtPassword.Text

        Dim ConnectionString As String = (New SqlConnectionStringBuilder With {.DataSource = Servername, .InitialCatalog = DatabaseName, .PersistSecurityInfo = True, .UserID = LoginName, .Password = Password}).ConnectionString

        Try
            sqlConnection1 = New SqlClient.SqlConnection(ConnectionString)

            sqlConnection1.Open()
            MsgBox("Connection Successful")
        Catch ex As Exception
            ' Any exception, from a malformed string to a wrong login, gives this same message,
            ' and its detail is not shown.
            MsgBox("Connection Failure")
        Finally
            ' The variable stays Nothing if the SqlConnection constructor threw, so the check
            ' avoids a second exception.
            If sqlConnection1 IsNot Nothing Then sqlConnection1.Close()
        End Try

    End Sub

    Private Sub btnReCreateDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReCreateDB.Click

        ' Shows the create-database form as a modal dialog and waits for its result.
        Dim frmChoice As New frmCreateDatabase
        Dim frmChoiceDr As DialogResult = Windows.Forms.DialogResult.Cancel

        frmChoiceDr = frmChoice.ShowDialog

        If frmChoiceDr = Windows.Forms.DialogResult.Yes Then

        End If

    End Sub

    ''' <summary>
    ''' Lists the databases on the chosen server using a SQL login. Unlike btnSave and btnTest, it
    ''' trims the login and password and does not check the server name.
    ''' </summary>
    Private Sub btnDBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBRefresh.Click

        Me.Cursor = Cursors.WaitCursor
        Dim Servername As String = cmbServerNames.Text
        Dim LoginName As String = txtLogin.Text.Trim
        Dim Password As String = txtPassword.Text.Trim

        ' Building the SMO Server object opens nothing. The connection is made only by Connect
        ' below.
        Dim server As New Server(Servername)


        If String.IsNullOrEmpty(LoginName) Then
            MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' These early exits sit outside the Try/Finally, so each one must reset the cursor
            ' itself.
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If String.IsNullOrEmpty(Password) Then
            MessageBox.Show("You have not enter a password.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Setting LoginSecure to False makes SMO use the given SQL login and password instead of
        ' Windows authentication.
        server.ConnectionContext.LoginSecure = False
        server.ConnectionContext.Login = LoginName
        server.ConnectionContext.Password = Password

        Try
            server.ConnectionContext.Connect()

            ' Cleared only after Connect succeeds, so a failed connection keeps the previous
            ' database list.
            Me.cmbDatabaseNames.Items.Clear()
            For Each dbItem As Database In server.Databases
                Me.cmbDatabaseNames.Items.Add(dbItem.Name)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Disconnects only if Connect opened the connection, then restores the cursor on every
            ' path.
            If server.ConnectionContext.IsOpen Then server.ConnectionContext.Disconnect()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

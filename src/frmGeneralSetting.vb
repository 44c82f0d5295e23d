' Settings form that loads the saved printer, copy count, web service credentials, HQ SQL
' connection, store location, scanner port and re-scope table list into its controls on Load, and
' writes them back when the explorer bar's "Save" item is clicked. Save validates the inputs,
' copies them into shared globals, then writes the local values to the app settings object and the
' web service and HQ values to the configuration row in the database. The test buttons do not
' write to the settings file or the database, though the web service test does overwrite the web
' service and HQ connection globals. The re-scope, post-restore and remove-sync buttons each need
' a Yes and then an admin password before they call clsSyncHelper with
' g_strServerConnectionString.
Imports Infragistics.Win.UltraWinExplorerBar
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports WcfServiceServer
Imports System.IO.Ports
Imports System.Data.SqlClient

Public Class frmGeneralSetting

    Dim formParent As Form = Nothing
    ''' <summary>
    ''' Stores the calling form in formParent after InitializeComponent has created the controls.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.formParent = frm

    End Sub

    ''' <summary>
    ''' The Using blocks below each declare their own local frm, which hides this field inside those
    ''' blocks.
    ''' </summary>
    Dim frm As Form

    ''' <summary>
    ''' Replaced with a new instance by each OpenScanner call; the scanner test opens it and closes
    ''' it straight away, so it stays open only between those two calls.
    ''' </summary>
    Private WithEvents m_sScanner As clsScanner


    ''' <summary>
    ''' Checks the four HQ boxes in order and, at the first empty one, shows a message naming it and
    ''' returns an empty string, so callers test Length = 0 instead of catching an exception. A
    ''' value made only of spaces passes, because only null or empty text is rejected.
    ''' </summary>
    Private Function GetServerConnection() As String
        Dim strConnectionString As String
        Dim strServernName As String
        Dim strDBName As String
        Dim strUsername As String
        Dim strPassword As String

        Try


            If String.IsNullOrEmpty(txtServerName.Text) Then
                clsGeneralMethods.ShowMsg("You have not select a SQL server.", "Server Name")
                Return ""
            End If

            If String.IsNullOrEmpty(txtDatabaseName.Text) Then
                clsGeneralMethods.ShowMsg("You have not select a Database.", "Database Name")
                Return ""
            End If

            If String.IsNullOrEmpty(txtUsername.Text) Then
                clsGeneralMethods.ShowMsg("You have not enter a login name.", "Login Name")
                Return ""
            End If

            If String.IsNullOrEmpty(txtPassword.Text) Then
                clsGeneralMethods.ShowMsg("You have not enter a password name.", "Password")
                Return ""
            End If

            strServernName = txtServerName.Text
            strDBName = txtDatabaseName.Text
            strUsername = txtUsername.Text
            strPassword = txtPassword.Text

            ' The builder quotes a value holding ';', '=', a quote or a space, and
            ' ExtractServerConnectionString reads it back through the same builder.
            strConnectionString = (New SqlConnectionStringBuilder With {.DataSource = strServernName, .InitialCatalog = strDBName, .PersistSecurityInfo = True, .UserID = strUsername, .Password = strPassword}).ConnectionString
            Return strConnectionString

        Catch ex As Exception
            ' A builder failure is reported and turned into the same empty string as a failed
            ' check.
            clsGeneralMethods.ShowMsg(ex.Message)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Fills the controls in a set order. The printer list is rebuilt before the saved name is
    ''' selected, and btnScannerPort_Click rebuilds the port list and then restores
    ''' g_strScannerPort. The handlers are called with Nothing for both arguments because they read
    ''' neither.
    ''' </summary>
    Private Sub frmGeneralSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Reload printer
        btnReload_Click(Nothing, Nothing)
        ' Runs after the reload above, so the saved name can match an entry in the list just
        ' built.
        cboPrinter.SelectedItem = g_strPrinterName
        txtNoOfCopies.Value = g_strNoOfCopies

        'Get web service 
        txtWebServiceURI.Text = g_DPSConfiguration.WebServiceURI
        txtWebServiceUserName.Text = g_DPSConfiguration.WebServiceUser
        txtWebServicePassword.Text = g_DPSConfiguration.WebServicePass

        'Get connection
        ExtractServerConnectionString(g_DPSConfiguration.HQSQLConnection)


        ' The table is bound with LocationID as the value. g_strCurrentLocationID holds a Guid as
        ' text, so it is parsed back into a Guid to match the bound values. An empty ID sets
        ' SelectedValue to Nothing.
        Dim dt As DataTable = clsDBStoreLocation.GetStoreLocationList()

        cboLocation.DataSource = dt
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"
        cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))


        ' Rebuilds the port list with "Disabled" first, then puts back the saved port text.
        btnScannerPort_Click(Nothing, Nothing)

        'sync re-scope tables
        Me.txtReScopeTables.Text = g_strSyncReScopeTableNames
    End Sub

    ''' <summary>
    ''' "(Default)" is always entry 0, followed by the installed printer names in the order the
    ''' system returns them. Save stores whichever item is selected, so choosing "(Default)" saves
    ''' that literal text as the printer name.
    ''' </summary>
    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click
        cboPrinter.Items.Clear()
        cboPrinter.Items.Add("(Default)")
        For Each printer As Object In System.Drawing.Printing.PrinterSettings.InstalledPrinters()
            cboPrinter.Items.Add(printer)
        Next
    End Sub

    ''' <summary>
    ''' Only the item keyed "Save" does anything; any other key falls through the Select Case.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim lstPara As List(Of Data.SqlClient.SqlParameter)
        Try
            Select Case e.Item.Key
                Case "Save"

                    ' The location, web service and HQ server boxes are all checked before the
                    ' globals below are assigned.
                    If cboLocation.SelectedValue Is Nothing Then
                        MessageBox.Show("Please select your current location!", "Information")
                        Exit Sub
                    End If

                    If txtWebServiceURI.Text.Trim().Length = 0 Then
                        MessageBox.Show("Please enter Web Service URI!")
                        Exit Sub
                    End If

                    If txtWebServiceUserName.Text.Trim().Length = 0 Then
                        MessageBox.Show("Please enter Web Service Username!")
                        Exit Sub
                    End If

                    If txtWebServicePassword.Text.Trim().Length = 0 Then
                        MessageBox.Show("Please enter Web Service Password!")
                        Exit Sub
                    End If

                    ' On an empty box this returns an empty string after showing its own message,
                    ' so the user sees that message and then the one below.
                    Dim strServerConnection As String = GetServerConnection()


                    If strServerConnection.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please enter HQ Server detail!")
                        Exit Sub
                    End If

                    ' The globals are set only after every check has passed, so a Save that stops
                    ' early leaves them as they were. SelectedValue.ToString writes the Guid in
                    ' the hyphenated form that New Guid parses back in Load and
                    ' btnReloadLocation_Click.
                    g_strCurrentLocationID = cboLocation.SelectedValue.ToString
                    g_strPrinterName = cboPrinter.SelectedItem
                    g_strNoOfCopies = txtNoOfCopies.Value
                    g_strScannerPort = cboScannerPort.Text
                    g_strWebServiceURI = txtWebServiceURI.Text.Trim()
                    g_strWebServiceUser = txtWebServiceUserName.Text.Trim()
                    g_strWebServicePass = txtWebServicePassword.Text.Trim()

                    'Update to app seting file
                    MyAppSettingsModule.g_AppSettings.CurrentLocationID = g_strCurrentLocationID
                    ' Only location, printer, copies and scanner port go into the app settings;
                    ' the web service and HQ values go into the configuration row below.
                    MyAppSettingsModule.g_AppSettings.PrinterName = g_strPrinterName
                    MyAppSettingsModule.g_AppSettings.NoOfCopies = g_strNoOfCopies
                    MyAppSettingsModule.g_AppSettings.ScannerPort = g_strScannerPort

                    ' The rescope, fixup and remove-sync buttons build clsSyncHelper from this
                    ' global, so after a Save they use the string just built.
                    g_strServerConnectionString = strServerConnection

                    'sync re-scope tables
                    g_strSyncReScopeTableNames = txtReScopeTables.Text.Trim()

                    'Update to data base
                    lstPara = New List(Of Data.SqlClient.SqlParameter)
                    lstPara.Add(New Data.SqlClient.SqlParameter("@WebServiceURI", g_strWebServiceURI))
                    lstPara.Add(New Data.SqlClient.SqlParameter("@WebServiceUser", g_strWebServiceUser))
                    lstPara.Add(New Data.SqlClient.SqlParameter("@WebServicePass", g_strWebServicePass))
                    lstPara.Add(New Data.SqlClient.SqlParameter("@HQSQLConnection", g_strServerConnectionString))
                    lstPara.Add(New Data.SqlClient.SqlParameter("@SyncReScopeTableNames", g_strSyncReScopeTableNames))
                    ' Updates the row whose ID comes from g_DPSConfiguration. The HQ connection
                    ' string is sent with its password inside it, because GetServerConnection
                    ' builds it with Password and PersistSecurityInfo set.
                    clsDBzConfiguration.Update(g_DPSConfiguration.ConfigID, lstPara.ToArray)


                    ' AutoSyncMode is copied unchanged from its global rather than from a control.
                    ' SaveSettings then writes all app settings at once.
                    MyAppSettingsModule.g_AppSettings.AutoSyncMode = g_strAutoSyncMode

                    MyAppSettingsModule.g_AppSettings.SaveSettings()
                    MessageBox.Show("Saved successfully!")
            End Select
        Catch Ex As Exception
            ' Any exception, including one from the database update, is shown here. The app
            ' settings are saved only after the update succeeds, so a failed update leaves the
            ' settings file unsaved even though the globals have already changed.
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the web service and HQ connection globals with the current box values before
    ''' testing, so they keep those values even if the test fails or Save is never clicked.
    ''' "Connected successfully" means only that building the SqlSyncProvider and the
    ''' SqlSyncProviderProxy raised no exception; this handler does not open the connection itself.
    ''' </summary>
    Private Sub btnTestWS_Click(sender As System.Object, e As System.EventArgs) Handles btnTestWS.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            g_strWebServiceURI = txtWebServiceURI.Text.Trim()
            g_strWebServiceUser = txtWebServiceUserName.Text.Trim()
            g_strWebServicePass = txtWebServicePassword.Text.Trim()
            ' If a box is empty, GetServerConnection shows its message and returns an empty
            ' string, and the test goes on with that string.
            g_strServerConnectionString = GetServerConnection()

            Dim sqlConnect As New SqlConnection(g_strServerConnectionString)
            Dim syncProvider As New SqlSyncProvider(g_strSyncScopeName, sqlConnect)

            'Create Proxy
            Dim syncProviderProxy As New SqlSyncProviderProxy(g_strSyncScopeName, DirectCast(syncProvider.Connection, SqlConnection).ConnectionString, g_strWebServiceURI, g_strWebServiceUser, g_strWebServicePass)

            MessageBox.Show("Connected successfully!")
        Catch ex As Exception
            MessageBox.Show("Failure! " & ex.Message)
        Finally
            ' Reset in Finally so that a failure does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Unlike Load, this stops when the table is empty, keeping the combo's previous binding and
    ''' asking the user to sync the local database first.
    ''' </summary>
    Private Sub btnReloadLocation_Click(sender As System.Object, e As System.EventArgs) Handles btnReloadLocation.Click
        Dim dt As DataTable = clsDBStoreLocation.GetStoreLocationList()

        If dt.Rows.Count = 0 Then
            MessageBox.Show("There is no location records in the database. Please sync your local database to the headquarters!")
            Exit Sub
        End If

        cboLocation.DataSource = dt
        cboLocation.DisplayMember = "StoreName"
        cboLocation.ValueMember = "LocationID"
        cboLocation.SelectedValue = If(g_strCurrentLocationID = "", Nothing, New Guid(g_strCurrentLocationID))


    End Sub

    ''' <summary>
    ''' Reads back the string that GetServerConnection builds, through SqlConnectionStringBuilder, so
    ''' "Password=a=b" loads as "a=b" and a quoted value holding ';' loads whole. A key that is
    ''' missing leaves its box empty.
    ''' </summary>
    Private Sub ExtractServerConnectionString(ByVal strConn As String)
        Try
            ' The builder throws on a malformed string before any box is assigned, so the Catch
            ' leaves all four boxes as they were.
            Dim scbServer As New SqlConnectionStringBuilder(strConn)

            txtServerName.Text = scbServer.DataSource
            txtDatabaseName.Text = scbServer.InitialCatalog
            txtUsername.Text = scbServer.UserID
            txtPassword.Text = scbServer.Password


        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (frmDatabaseConnection_Load) - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same checks and builder as GetServerConnection, but writes the result under the
    ''' "ServerConnectionString" key through clsAppConfigSettings instead of returning it. Each
    ''' failed check shows an information box and exits without writing.
    ''' </summary>
    Private Sub SaveServerConnection()
        Dim strConnectionString As String
        Dim strServernName As String
        Dim strDBName As String
        Dim strUsername As String
        Dim strPassword As String

        Try
            If String.IsNullOrEmpty(txtServerName.Text) Then
                MessageBox.Show("You have not select a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtDatabaseName.Text) Then
                MessageBox.Show("You have not select a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtUsername.Text) Then
                MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtPassword.Text) Then
                MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            strServernName = txtServerName.Text
            strDBName = txtDatabaseName.Text
            strUsername = txtUsername.Text
            strPassword = txtPassword.Text

            strConnectionString = (New SqlConnectionStringBuilder With {.DataSource = strServernName, .InitialCatalog = strDBName, .PersistSecurityInfo = True, .UserID = strUsername, .Password = strPassword}).ConnectionString

            clsAppConfigSettings.WriteSetting("ServerConnectionString", strConnectionString)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the connection string the same way as GetServerConnection and opens a connection to
    ''' test it. Any failure to open is reported only as "Connection Failure", without the exception
    ''' text.
    ''' </summary>
    Private Sub btnTestConn_Click(sender As System.Object, e As System.EventArgs) Handles btnTestConn.Click
        Dim SQLCon As SqlClient.SqlConnection
        Dim strConnectionString As String
        Dim strServernName As String
        Dim strDBName As String
        Dim strUsername As String
        Dim strPassword As String

        Try
            If String.IsNullOrEmpty(txtServerName.Text) Then
                MessageBox.Show("You have not select a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtDatabaseName.Text) Then
                MessageBox.Show("You have not select a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtUsername.Text) Then
                MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtPassword.Text) Then
                MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            strServernName = txtServerName.Text
            strDBName = txtDatabaseName.Text
            strUsername = txtUsername.Text
            strPassword = txtPassword.Text

            strConnectionString = (New SqlConnectionStringBuilder With {.DataSource = strServernName, .InitialCatalog = strDBName, .PersistSecurityInfo = True, .UserID = strUsername, .Password = strPassword}).ConnectionString
            Try

                SQLCon = New SqlClient.SqlConnection(strConnectionString)
                SQLCon.Open()
                MsgBox("Connection Successful")
            Catch myerror As Exception
                MsgBox("Connection Failure")
            Finally
                ' SQLCon is still Nothing if the constructor threw, because it is declared without
                ' a value, so this check keeps Close from being called on Nothing.
                If SQLCon IsNot Nothing Then
                    SQLCon.Close()
                End If
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Entry 0 is always "Disabled", so SelectedIndex 0 means no port. Setting Text afterwards
    ''' selects the item whose text equals g_strScannerPort, for example "Disabled" or "COM3".
    ''' </summary>
    Private Sub btnScannerPort_Click(sender As System.Object, e As System.EventArgs) Handles btnScannerPort.Click
        cboScannerPort.Items.Clear()
        cboScannerPort.Items.Add("Disabled")
        cboScannerPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames)
        cboScannerPort.SelectedIndex = 0

        cboScannerPort.Text = g_strScannerPort
    End Sub
    ''' <summary>
    ''' Index 0 is "Disabled", so only a real port is tried; the port is opened, beeped and closed
    ''' straight away.
    ''' </summary>
    Private Sub btnTestScannerPort_Click(sender As System.Object, e As System.EventArgs) Handles btnTestScannerPort.Click

        If cboScannerPort.SelectedIndex > 0 Then
            OpenScanner()
            CloseScanner()
        Else
            MessageBox.Show("Pleas select COM port for scanner.")
        End If
    End Sub

    ''' <summary>
    ''' Opens the chosen port at 9600 baud, no parity, 8 data bits, one stop bit and no handshake,
    ''' with Enum.Parse turning each name into its SerialPort enum value. Returns True after the
    ''' enable and beep; on any failure it shows a message and returns False.
    ''' </summary>
    Private Function OpenScanner() As Boolean
        Try
            m_sScanner = New clsScanner(cboScannerPort.Text, 9600, System.Enum.Parse(GetType(System.IO.Ports.Parity), "None"), _
                                                    8, _
                                                    System.Enum.Parse(GetType(System.IO.Ports.StopBits), "One"), _
                                                    System.Enum.Parse(GetType(System.IO.Ports.Handshake), "None"))

            ' Open the scanner and start reading in data.
            m_sScanner.Open()
            m_sScanner.EnableScanner()

            m_sScanner.EmitBeep()
            Return True
        Catch ex As Exception
            ' The port can be open here when Open succeeded but EnableScanner or EmitBeep then
            ' threw, and only in that case is a beep tried before the message.
            If m_sScanner IsNot Nothing AndAlso m_sScanner.IsOpen Then
                m_sScanner.EmitBeep()
            End If
            MessageBox.Show("Cannot open COM port for scanner. Please configure Scanner Port. " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the port only if it is open. m_sScanner stays assigned afterwards, and the next
    ''' OpenScanner replaces it.
    ''' </summary>
    Private Sub CloseScanner()

        Try
            If m_sScanner IsNot Nothing Then
                If m_sScanner.IsOpen Then
                    m_sScanner.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Makes the box editable only when the admin password dialog returns something other than No
    ''' or Cancel. Once unlocked, it stays editable for the life of the form.
    ''' </summary>
    Private Sub txtReScopeTables_Click(sender As Object, e As System.EventArgs) Handles txtReScopeTables.Click
        Using frm As New frmConfirmAdminPass
            Dim result As Windows.Forms.DialogResult = frm.ShowDialog
            If result = Windows.Forms.DialogResult.No OrElse result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End Using
        Me.txtReScopeTables.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Gates the call behind a Yes answer and then the admin password. Before ReScopeServer runs,
    ''' the box's current text is copied into g_strSyncReScopeTableNames, so the global holds that
    ''' text even if Save was never clicked. The helper is built from g_strServerConnectionString,
    ''' which holds the string from the last Save or web service test, or whatever was set before
    ''' this form opened.
    ''' </summary>
    Private Sub btnReScopeServer_Click(sender As Object, e As System.EventArgs) Handles btnReScopeServer.Click
        Try
            If MessageBox.Show("Only rescope Server if that Server database is already provisioned and you want to re-sync whole table again. " & vbNewLine & _
                               "Do you want to continue?", "Rescope Server?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            Using frm As New frmConfirmAdminPass
                Dim result As Windows.Forms.DialogResult = frm.ShowDialog
                If result = Windows.Forms.DialogResult.No OrElse result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End Using


            g_strSyncReScopeTableNames = txtReScopeTables.Text.Trim()

            Dim sh As New clsSyncHelper(g_strServerConnectionString)
            sh.ReScopeServer()

            MessageBox.Show("Done")
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Same Yes and password gates as the server rescope, and the same copy of the table list into
    ''' g_strSyncReScopeTableNames, before ReScopeClient runs.
    ''' </summary>
    Private Sub btnReScopeClient_Click(sender As Object, e As System.EventArgs) Handles btnReScopeClient.Click
        Try
            If MessageBox.Show("Only rescope client if this client is already provisioned and you want to re-sync whole table again. " & vbNewLine & _
                               "If this client is fresh database, just sync data, no need to rescope." & vbNewLine & _
                               "Do you want to continue?", "Rescope client?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Using frm As New frmConfirmAdminPass
                Dim result As Windows.Forms.DialogResult = frm.ShowDialog
                If result = Windows.Forms.DialogResult.No OrElse result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End Using

            g_strSyncReScopeTableNames = txtReScopeTables.Text.Trim()
            Dim sh As New clsSyncHelper(g_strServerConnectionString)
            sh.ReScopeClient()

            MessageBox.Show("Done")
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Unlike the rescope buttons, this does not refresh the table-list global. It passes
    ''' g_strConnectionString, which is set outside this form, to PerformPostRestoreFixup.
    ''' </summary>
    Private Sub btnPostRestoreFixup_Click(sender As Object, e As System.EventArgs) Handles btnPostRestoreFixup.Click
        Try
            If MessageBox.Show("Only do Post Restore Fix up if you just retore database from provisioned database." & vbNewLine & _
                              "Do you want to continue?", "Post Restore Fixup?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Using frm As New frmConfirmAdminPass
                Dim result As Windows.Forms.DialogResult = frm.ShowDialog
                If result = Windows.Forms.DialogResult.No OrElse result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End Using


            Dim sh As New clsSyncHelper(g_strServerConnectionString)
            sh.PerformPostRestoreFixup(g_strConnectionString)

            MessageBox.Show("Done")
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same Yes and password gates and the same table-list copy as the rescope buttons. Its
    ''' confirmation box reuses the "Rescope client?" caption.
    ''' </summary>
    Private Sub btnRemoveSyncTables_Click(sender As Object, e As System.EventArgs) Handles btnRemoveSyncTables.Click
        Try
            If MessageBox.Show("Only remove syncing tables if this client is already provisioned and you want to stop syncing these tables again. " & vbNewLine & _
                               vbNewLine & _
                               "Do you want to continue?", "Rescope client?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Using frm As New frmConfirmAdminPass
                Dim result As Windows.Forms.DialogResult = frm.ShowDialog
                If result = Windows.Forms.DialogResult.No OrElse result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End Using


            g_strSyncReScopeTableNames = txtReScopeTables.Text.Trim()
            Dim sh As New clsSyncHelper(g_strServerConnectionString)
            sh.RemoveSyncingTable()

            MessageBox.Show("Done")
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try

    End Sub
End Class

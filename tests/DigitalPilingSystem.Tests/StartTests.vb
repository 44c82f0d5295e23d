' The start of the program: the location asked on a first start, the connection screen's test and saved values,
' login, settings between loads.
' StandInDb starts the SQL Server stand-in once and creates the database the way a first start does.
Public Class StandInDb
    Implements IDisposable

    ''' <summary>
    ''' A directory unique to this fixture, named from a GUID in "N" format (32 hex digits, no
    ''' hyphens); start.sh is given it and Dispose deletes it with all its contents.
    ''' </summary>
    Private ReadOnly m_strDir As String = Path.Combine(Path.GetTempPath(), "dpstest" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Whatever start.sh prints on standard output, trimmed; Dispose reads it as a process ID and
    ''' kills that process when it is not empty.
    ''' </summary>
    Private ReadOnly m_strPid As String

    ''' <summary>
    ''' xUnit builds this fixture once for the collection, so the order here runs once: find a free
    ''' port, find the repository root, start the server, create the database and its schema, set
    ''' first-start settings, upgrade, load the configuration, then choose the location.
    ''' </summary>
    Public Sub New()
        ' A port no one listens on: the system picks it for a listener that is closed at once.
        Dim tcpFree As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Binding to port 0 lets the operating system hand out an unused port; stopping the
        ' listener at once frees it so start.sh can bind it.
        tcpFree.Start()
        Dim intPort As Integer = CType(tcpFree.LocalEndpoint, Net.IPEndPoint).Port
        tcpFree.Stop()
        ' The loop climbs from the test binary's folder until it finds the folder holding
        ' stubs/SqlServer/start.sh; that folder is also where src/Database/DPSSchema.sql is read
        ' from.
        Dim strRoot As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(strRoot, "stubs/SqlServer/start.sh"))
            ' BaseDirectory ends with a separator, and GetDirectoryName of "a/b/" gives "a/b", the
            ' same folder; trimming the slash first makes each pass go one level up.
            strRoot = Path.GetDirectoryName(strRoot.TrimEnd("/"c))
        Loop
        ' UseShellExecute must be False for RedirectStandardOutput to work; the port and directory
        ' are passed as the script's two arguments.
        Using p As Process = Process.Start(New ProcessStartInfo("bash", $"{strRoot}/stubs/SqlServer/start.sh {intPort} {m_strDir}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The output is read to its end before WaitForExit, so a full output pipe cannot leave
            ' both processes waiting on each other.
            m_strPid = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
        End Using
        ' No Initial Catalog yet: the database does not exist until the next line creates it.
        Dim strServer As String = $"Data Source=127.0.0.1,{intPort};Persist Security Info=True;User ID=sa;Password=sa"
        Exec(strServer, "CREATE DATABASE [DigitalPilingSystem]")
        g_strConnectionString = strServer & ";Initial Catalog=DigitalPilingSystem"
        ' The schema file is split into batches at lines holding only GO, since GO separates
        ' batches for tools and is not T-SQL; Multiline makes ^ and $ match at each line, so
        ' "CREATE TABLE A (...)" GO "CREATE TABLE B (...)" becomes two batches, and empty pieces
        ' are skipped.
        For Each strBatch As String In Text.RegularExpressions.Regex.Split(File.ReadAllText(Path.Combine(strRoot, "src/Database/DPSSchema.sql")), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline)
            If strBatch.Trim.Length > 0 Then Exec(g_strConnectionString, strBatch)
        Next
        ' First-start settings go in before the upgrade and the configuration load, which both run
        ' against them; the location is cleared so that ChooseLocation sets it through the screen.
        g_AppSettings.DPSVersionID = 1
        g_AppSettings.AppMode = ApplicationMode.LocalStores
        g_ApplicationMode = ApplicationMode.LocalStores
        g_AppSettings.CurrentLocationID = "" : g_AppSettings.CurrentLocationName = ""
        ' The upgrades run before LoadConfiguration, so the configuration is read from the
        ' upgraded database.
        DoUpgradeDatabase(g_strConnectionString, g_udDPSUpgrades)
        LoadConfiguration()
        ' The first start asks for the location: the seeded one.
        ChooseLocation("Head Office")
    End Sub

    ''' <summary>
    ''' Each call opens its own connection and disposes it with the command, also when the statement
    ''' throws; the given parameters are added to the command before it runs.
    ''' </summary>
    Public Shared Sub Exec(ByVal strConn As String, ByVal strSql As String, ParamArray aprm() As SqlClient.SqlParameter)
        Using cn As New SqlClient.SqlConnection(strConn), cmd As New SqlClient.SqlCommand(strSql, cn)
            cmd.Parameters.AddRange(aprm)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The connection string is read when the call is made, so a test that swaps
    ''' g_strConnectionString queries the database it swapped in.
    ''' </summary>
    Public Shared Function Scalar(ByVal strSql As String, ParamArray aprm() As SqlClient.SqlParameter) As Object
        Return ScalarOn(g_strConnectionString, strSql, aprm)
    End Function

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, Nothing when there are no rows, and
    ''' DBNull.Value when that value is NULL.
    ''' </summary>
    Public Shared Function ScalarOn(ByVal strConn As String, ByVal strSql As String, ParamArray aprm() As SqlClient.SqlParameter) As Object
        Using cn As New SqlClient.SqlConnection(strConn), cmd As New SqlClient.SqlCommand(strSql, cn)
            cmd.Parameters.AddRange(aprm)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Clicks a button whose handler may answer with a message box; the box is closed once shown.
    ' Returns how many boxes were closed.
    Public Shared Function ClickClosingBoxes(ByVal frm As Form, ByVal btn As Object) As Integer
        ' The count is captured by the queued closer below and read only after the click has
        ' returned.
        Dim intClosed As Integer = 0
        ' The closer is queued before the click: if the handler shows a modal message box, that
        ' box's message loop runs the queued delegate and the box is closed; if no box is shown,
        ' DoEvents runs it afterwards and it finds nothing, giving 0.
        frm.BeginInvoke(New MethodInvoker(Sub()
                                              ' A snapshot with ToArray, because closing a form
                                              ' changes Application.OpenForms while it is being
                                              ' walked.
                                              For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                  ' Only modal forms other than frm are closed and
                                                  ' counted, so a form shown with Show is never closed
                                                  ' by this.
                                                  If f.Modal AndAlso f IsNot frm Then f.Close() : intClosed += 1
                                              Next
                                          End Sub))
        ' btn is typed Object, so PerformClick is bound late and any control that has PerformClick
        ' can be passed.
        btn.PerformClick()
        ' Runs the queued closer when no box was shown, so it does not linger into a later test.
        Application.DoEvents()
        Return intClosed
    End Function

    ' Sets the current location as the user does: chosen on frmLocation (a new one when frm is Nothing) and saved.
    Public Shared Sub ChooseLocation(ByVal strName As String, Optional ByVal frm As frmLocation = Nothing)
        ' A new form is shown so that its Load fills cboLocation; a form passed in is one a chain
        ' already has open.
        If frm Is Nothing Then frm = New frmLocation() : frm.Show()
        ' FindStringExact returns -1 when the name is not listed, which leaves nothing selected.
        frm.cboLocation.SelectedIndex = frm.cboLocation.FindStringExact(strName)
        frm.btnSave.PerformClick()
    End Sub

    ' The button of an explorer-bar item, found by its text.
    Public Shared Function BarButton(ByVal ctl As Control, ByVal strText As String) As Button
        ' Depth-first over the child controls in their order, returning the first Button whose
        ' text matches exactly; "&OK" does not match "OK". Nothing comes back when no button
        ' matches.
        For Each c As Control In ctl.Controls
            If TypeOf c Is Button AndAlso c.Text = strText Then Return c
            Dim btn As Button = BarButton(c, strText)
            If btn IsNot Nothing Then Return btn
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server process is stopped before its directory is deleted.
        If m_strPid <> "" Then Process.GetProcessById(CInt(m_strPid)).Kill()
        Directory.Delete(m_strDir, True)
    End Sub
End Class

''' <summary>While in use, what a background worker posts back (progress, completion) runs on the thread of
''' ctl, as on the program's one UI thread; the forms made meanwhile keep this context.</summary>
Friend Class PostsTo
    Inherits Threading.SynchronizationContext
    Implements IDisposable

    ''' <summary>
    ''' m_previous is set when the object is built, so it holds the context that was current on the
    ''' creating thread, which Dispose puts back.
    ''' </summary>
    Private ReadOnly m_ctl As Control, m_previous As Threading.SynchronizationContext = Current

    Public Sub New(ByVal ctl As Control)
        m_ctl = ctl
        ' With AutoInstall off, WinForms does not replace this context with its own when controls
        ' are created on the thread; Dispose turns it on again.
        WindowsFormsSynchronizationContext.AutoInstall = False
        ' From here on, what workers post through the current context (such as BackgroundWorker
        ' progress and completion) goes to Post below.
        SetSynchronizationContext(Me)
    End Sub

    Public Overrides Sub Post(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
        ' BeginInvoke only queues the callback on ctl's thread; it runs when that thread pumps
        ' messages, as WaitFor does with DoEvents.
        m_ctl.BeginInvoke(d, state)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' The previous context is put back before AutoInstall is turned on again.
        SetSynchronizationContext(m_previous)
        WindowsFormsSynchronizationContext.AutoInstall = True
    End Sub
End Class

''' <summary>
''' All classes marked Collection("StandInDb") share one StandInDb, built before their first test
''' and disposed after their last; xUnit does not run tests of one collection in parallel, which the
''' shared globals rely on.
''' </summary>
<CollectionDefinition("StandInDb")>
Public Class StandInDbCollection
    Implements ICollectionFixture(Of StandInDb)
End Class

<Collection("StandInDb")>
Public Class StartTests

    ''' <summary>
    ''' Taking the fixture as a parameter is what makes xUnit create it before these tests.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub Login_AdminAccepted()
        ' Cleared first, so the assertion after the login proves the login set it.
        g_guidUserLogonID = Guid.Empty
        Using frm As New frmLogin()
            frm.Show()
            frm.txtUserName.Text = "admin"
            frm.txtPassword.Text = "admin"
            frm.btnLogin.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' A successful login must set the global logon ID and full name to those of the admin
        ' user.
        Assert.Equal(New Guid("0B9E6C5A-4D3F-4A21-8E7B-1F2C3D4E5F60"), g_guidUserLogonID)
        Assert.Equal("System Administrator", g_strLogonFullName)
    End Sub

    <Theory>
    <InlineData("admin", "wrong")>
    <InlineData("  ", "admin")>
    Public Sub Login_Refused(ByVal strUser As String, ByVal strPassword As String)
        ' Cleared so that a value left by an earlier login cannot pass the last assertion.
        g_guidUserLogonID = Guid.Empty
        Using frm As New frmLogin()
            frm.Show()
            frm.txtUserName.Text = strUser
            frm.txtPassword.Text = strPassword
            ' Each refusal shows exactly one box, here a wrong password and then a blank user
            ' name; DialogResult stays None, so the form is not dismissed.
            Assert.Equal(1, StandInDb.ClickClosingBoxes(frm, frm.btnLogin))
            Assert.Equal(DialogResult.None, frm.DialogResult)
        End Using
        Assert.Equal(Guid.Empty, g_guidUserLogonID)
    End Sub

    <Fact>
    Public Sub FirstStart_AsksForTheLocationBeforeTheLogin()
        ' Main reads the connection from the settings, and with the location cleared it asks for a
        ' location before the login.
        g_AppSettings.ConnectionString = g_strConnectionString
        g_AppSettings.CurrentLocationID = "" : g_AppSettings.CurrentLocationName = ""
        Dim lblStart As New Label()
        ' Main is started from a label's Click, so that Chain.Run starts it through OnClick while
        ' the chain's timer answers the modal forms Main shows.
        AddHandler lblStart.Click, Sub() mdlStartup.Main()
        ' The login is closed, which ends the start there.
        Dim chn = New TabletTests.Chain().On(Of frmLocation)(Sub(f) StandInDb.ChooseLocation("Head Office", f)).On(Of frmLogin)(Sub(f) f.Close()).Run(lblStart)
        ' No message box was answered during the start.
        Assert.Empty(chn.Messages)
        ' Guid.ToString gives the lowercase, hyphenated form, so the saved location ID must be
        ' stored in that form.
        Assert.Equal(New Guid("6A1D0F3E-2B7C-4E58-9F10-3C0B5D7E8A21").ToString, g_AppSettings.CurrentLocationID)
        Assert.Equal("Head Office", g_strCurrentLocationName)
    End Sub

    <Fact>
    Public Sub DatabaseConnection_TestRefusesAWrongPassword()
        ' The form loads its fields from the fixture's connection string, with login sa.
        g_AppSettings.ConnectionString = g_strConnectionString
        Dim lstShown As New List(Of String)
        Using frm As New frmDatabaseConnection()
            frm.Show()
            ' The wrong password comes first, then the right one; each Run collects the text of
            ' the box btnTest shows.
            For Each strPassword In {"wrong", "sa"}
                frm.txtPassword.Text = strPassword
                lstShown.AddRange(New TabletTests.Chain().Run(frm.btnTest).Messages)
            Next
        End Using
        ' Exactly one box per try, in the order tried.
        Assert.Equal({"Connection Failure", "Connection Successful"}, lstShown)
    End Sub

    <Fact>
    Public Sub DatabaseConnection_SavedAgainKeepsAPasswordWithAnEqualsSign()
        ' The fixture's string is kept so that the Finally block can restore it.
        Dim strKeep As String = g_strConnectionString
        ' The password holds an unquoted '=', so the form has to take everything after "Password="
        ' up to the next ';' as the value.
        Dim strSaved As String = "Data Source=127.0.0.1,14330;Initial Catalog=DigitalPilingSystem;Persist Security Info=True;User ID=dps;Password=Drive=2024"
        g_AppSettings.ConnectionString = strSaved
        Try
            Using frm As New frmDatabaseConnection()
                frm.Show()
                Assert.Equal("Drive=2024", frm.txtPassword.Text)
                ' Saving shows no box.
                Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnSave))
            End Using
            ' Saved again, the password is quoted, as SqlConnectionStringBuilder writes a value holding '='.
            Assert.Equal(strSaved.Replace("Password=Drive=2024", "Password=""Drive=2024"""), g_AppSettings.ConnectionString)
        Finally
            ' The global, the setting and the saved settings are all restored, even when an
            ' assertion fails, so later tests connect to the fixture's database.
            g_strConnectionString = strKeep
            g_AppSettings.ConnectionString = strKeep
            g_AppSettings.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseConnection_SavedPasswordWithASemicolonShownWholeAgain()
        Dim strKeep As String = g_strConnectionString
        g_AppSettings.ConnectionString = strKeep
        Try
            Using frm As New frmDatabaseConnection()
                frm.Show()
                ' A ';' inside the password must come back whole after saving and reloading, which
                ' needs the value to be quoted in the saved string.
                frm.txtPassword.Text = "Drive;2024"
                Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnSave))
            End Using
            Using frm As New frmDatabaseConnection()
                frm.Show()
                ' A second form reads the saved string again; the login stays sa, as in the
                ' fixture's string.
                Assert.Equal({"sa", "Drive;2024"}, {frm.txtLogin.Text, frm.txtPassword.Text})
            End Using
        Finally
            g_strConnectionString = strKeep
            g_AppSettings.ConnectionString = strKeep
            g_AppSettings.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub Settings_KeptBetweenLoads()
        ' A new random name each run, so a value saved by an earlier run cannot pass.
        Dim strPrinter As String = "Printer " & Guid.NewGuid.ToString("N")
        g_AppSettings.PrinterName = strPrinter
        g_AppSettings.SaveSettings()
        ' A new settings object loads what was saved rather than what is held in memory, so the
        ' check covers persistence.
        Dim setFresh As New Global.DigitalPilingSystem.My.MySettings()
        Assert.Equal(strPrinter, setFresh.PrinterName)
        ' DPSVersionID 1 is the value the fixture set and that SaveSettings has just written;
        ' NoOfCopies is compared as the string "1".
        Assert.Equal(1, setFresh.DPSVersionID)
        Assert.Equal("1", setFresh.NoOfCopies)
    End Sub

End Class

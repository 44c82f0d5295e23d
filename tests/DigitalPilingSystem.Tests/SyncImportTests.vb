' Jobs that finish on a background worker: the tablet sync with head office and the iPiler import. ImportTests.Answerer
' runs the worker's callbacks on the test's form and answers the boxes shown meanwhile.
Imports System.Data.SqlClient

<Collection("StandInDb")>
Public Class SyncImportTests

    ''' <summary>
    ''' Taking the fixture makes xUnit create it before these tests.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub TabletSync_SendsAndFetchesTheMissingRows_AndShowsTheirCounts()
        ' Two new databases with unique names; the values returned are used as connection strings.
        Dim strTablet As String = ReportSyncTests.NewDatabase("Tablet" & Guid.NewGuid.ToString("N")), strHQ As String = ReportSyncTests.NewDatabase("HQ" & Guid.NewGuid.ToString("N"))
        Dim strUp As String = "UP-" & Guid.NewGuid.ToString("N").Substring(0, 6), strDown As String = "DN-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' Each side gets a row the other side lacks, so a full sync leaves both rows on both
        ' sides.
        StandInDb.Exec(strTablet, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [IsActive]) VALUES (NEWID(), @Pile, 1)", New SqlParameter("@Pile", strUp))
        StandInDb.Exec(strHQ, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [IsActive]) VALUES (NEWID(), @Pile, 1)", New SqlParameter("@Pile", strDown))
        ' The tablet's configuration names head office's connection; LoadConfiguration reads it
        ' once the global points at the tablet.
        StandInDb.Exec(strTablet, "UPDATE [zConfiguration] SET [HQSQLConnection] = @HQ", New SqlParameter("@HQ", strHQ))
        Dim strFixture As String = g_strConnectionString
        Dim strShown As String
        Dim intHQBefore As Integer, intTabletBefore As Integer
        Try
            g_strConnectionString = strTablet
            LoadConfiguration()
            ' Row totals are taken before the sync: if HQ holds 40 rows and then 41, the text must
            ' read "Total Changes Uploaded: 1".
            intHQBefore = ScopeRows(strHQ) : intTabletBefore = ScopeRows(strTablet)
            Using frm As New frmTabletSyncData(), dlg As New ImportTests.Answerer(frm, "")
                ' The sync is clicked only once the form reports it is connected.
                WaitFor(Function() frm.lblStatus.Text = "Connected!")
                StandInDb.BarButton(frm.UltraExplorerBar1, "Sync").PerformClick()
                WaitFor(Function() frm.lblStatus.Text = "Synchronization Completed!")
                strShown = frm.RichTextBox1.Text
                ' A successful sync answers no box.
                Assert.Equal(0, dlg.Boxes)
            End Using
        Finally
            ' The fixture database and its configuration come back even when the sync fails.
            g_strConnectionString = strFixture
            LoadConfiguration()
        End Try
        ' Splitting on both CR and LF and dropping empty pieces gives one entry per text line,
        ' whatever the line ends.
        Dim astrLines As String() = strShown.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("Total Changes Uploaded: " & (ScopeRows(strHQ) - intHQBefore), astrLines)
        Assert.Contains("Total Changes Downloaded: " & (ScopeRows(strTablet) - intTabletBefore), astrLines)
        For Each strConn In {strTablet, strHQ}
            Assert.Equal(2, CInt(StandInDb.ScalarOn(strConn, "SELECT COUNT(*) FROM [PileSchedule] WHERE [PileNumber] IN (@Up, @Down)", New SqlParameter("@Up", strUp), New SqlParameter("@Down", strDown))))
        Next
    End Sub

    <Fact>
    Public Sub TabletSync_WhenHeadOfficeGoesDownAfterASync_ShowsFailedWithoutTheEarlierCounts()
        Dim strTablet As String = ReportSyncTests.NewDatabase("Tablet" & Guid.NewGuid.ToString("N")), strHQ As String = ReportSyncTests.NewDatabase("HQ" & Guid.NewGuid.ToString("N"))
        StandInDb.Exec(strTablet, "UPDATE [zConfiguration] SET [HQSQLConnection] = @HQ", New SqlParameter("@HQ", strHQ))
        Dim strFixture As String = g_strConnectionString
        Try
            g_strConnectionString = strTablet
            LoadConfiguration()
            Using frm As New frmTabletSyncData(), dlg As New ImportTests.Answerer(frm, "")
                WaitFor(Function() frm.lblStatus.Text = "Connected!")
                StandInDb.BarButton(frm.UltraExplorerBar1, "Sync").PerformClick()
                WaitFor(Function() frm.lblStatus.Text = "Synchronization Completed!")
                ' The status goes back to "Connected!" after a completed sync; the second sync
                ' starts only then.
                WaitFor(Function() frm.lblStatus.Text = "Connected!")
                ' Head office's database goes down, and the connections to it with it.
                StandInDb.Exec(strTablet, "DROP DATABASE [" & New SqlConnectionStringBuilder(strHQ).InitialCatalog & "]")
                ' Pooled connections to head office are discarded, so the next sync has to open a
                ' new connection to the dropped database.
                SqlConnection.ClearPool(New SqlConnection(strHQ))
                StandInDb.BarButton(frm.UltraExplorerBar1, "Sync").PerformClick()
                ' Waits for any final status, so a success would also end the wait and then fail
                ' the assertion below.
                WaitFor(Function() frm.lblStatus.Text.StartsWith("Synchronization "))
                Assert.Equal("Synchronization Failed!", frm.lblStatus.Text)
                ' Nothing is left in the text box from the first sync's counts.
                Assert.Equal("", frm.RichTextBox1.Text)
                Assert.Equal(1, dlg.Boxes)
            End Using
        Finally
            g_strConnectionString = strFixture
            LoadConfiguration()
        End Try
    End Sub

    <Fact>
    Public Sub IPilerImport_StopsAtTheChilkatLicenceRefusal_ImportingNothing()
        Dim strPile As String = "IPL" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "ipl" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(strDir, "xml"))
        ' One pile with a unique code inside xml/pile.xml; its code is what the final count looks
        ' for.
        File.WriteAllText(Path.Combine(strDir, "xml", "pile.xml"), $"<Root><Job><Job_Nro>7</Job_Nro><Job_Position>P1</Job_Position><Machine><Name>H1</Name><Pile><Code>{strPile}</Code><StartTime>86400</StartTime><PilingTime>90000</PilingTime></Pile></Machine></Job></Root>")
        ' -C makes the archive entries start at xml/, next to piles.tar in the same directory.
        Using p As Process = Process.Start(New ProcessStartInfo("tar", $"-cf ""{Path.Combine(strDir, "piles.tar")}"" -C ""{strDir}"" xml") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Using frm As New frmIPilerImport(Guid.Empty), dlg As New ImportTests.Answerer(frm, "")
            frm.txtPath.Text = strDir
            frm.btnImport.PerformClick()
            Assert.Equal(1, dlg.Boxes)
        End Using
        ' The folder is removed before the check, so a failed assertion does not leave it behind.
        Directory.Delete(strDir, True)
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [iPiler] WHERE [PileNumber] = @Pile", New SqlParameter("@Pile", strPile))))
    End Sub

    ' ---- helpers ----

    ' The rows of all tables in the sync scope of a database.
    Private Shared Function ScopeRows(ByVal strConn As String) As Integer
        ' Sums COUNT(*) over each name in the comma-separated list, trimmed: "A, B" counts [A]
        ' plus [B].
        Return g_strSyncScopeTableNames.Split(","c).Sum(Function(t) CInt(StandInDb.ScalarOn(strConn, "SELECT COUNT(*) FROM [" & t.Trim() & "]")))
    End Function

    Private Shared Sub WaitFor(ByVal fnDone As Func(Of Boolean))
        ' 60 seconds at most; DoEvents lets callbacks queued with BeginInvoke run, and the short
        ' sleep keeps the loop from spinning.
        Dim dtEnd As Date = Now.AddSeconds(60)
        Do Until fnDone()
            Assert.True(Now < dtEnd, "Timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Class

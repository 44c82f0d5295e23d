' Reports, tablet sync, signatures, licence refusals and a database created through frmCreateDatabase, each through
' the program's own forms against the SQL Server stand-in.
<Collection("StandInDb")>
Public Class ReportSyncTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub CreateDatabase_CreatesOneThatUpgradesTwice()
        ' NewDatabase creates the database and upgrades it once; the call below runs the upgrades
        ' a second time.
        Dim strConn As String = NewDatabase("Created" & Guid.NewGuid.ToString("N"))
        DoUpgradeDatabase(strConn, g_udDPSUpgrades)
        ' The counts are read after the second pass, so rows duplicated by a repeated upgrade
        ' would fail here.
        Assert.Equal("1.0.5.30", StandInDb.ScalarOn(strConn, "SELECT [DatabaseVersion] FROM [zDPSVersion] WHERE [DPSVersionID] = 1"))
        Assert.Equal(2, CInt(StandInDb.ScalarOn(strConn, "SELECT COUNT(*) FROM [zConfiguration]")))
        Assert.Equal(3, CInt(StandInDb.ScalarOn(strConn, "SELECT COUNT(*) FROM [zDPSVersion]")))
    End Sub

    <Fact>
    Public Sub SpliceRecordReport_ShowsTheRowAndExportsItAsPdf()
        Dim strPile As String = "SR-" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        Dim guidID As Guid = InsertWeld(strPile, "SPL-7")
        ' In VB the date literal #4/5/2032# is month/day, so the inspector's sign date is 5 April
        ' 2032.
        clsDBWelding.Update(guidID, New SqlClient.SqlParameter("@InspectorSignature", ""), New SqlClient.SqlParameter("@InspectorSignDate", #4/5/2032#),
                            New SqlClient.SqlParameter("@InspectionComment", "Weld ground smooth"), New SqlClient.SqlParameter("@WeldMeetInspection", True))
        Dim strPdf As String = Path.Combine(Path.GetTempPath(), strPile & ".pdf")
        Dim dtShown As DataTable = Nothing
        OpenSpliceReport(strPile, Sub(frmViewer)
                                      ' The table is copied while the viewer is open, because it
                                      ' closes once this handler returns.
                                      dtShown = CType(UserActions.All(frmViewer.crvReport).OfType(Of DataGridView)().Single().DataSource, DataTable).Copy()
                                      frmViewer.ExportToPDF(strPdf)
                                  End Sub)
        ' "SPL-7", "FP-1" and "6.5" come from InsertWeld, and "04 Apr 2032" from its #4/4/2032
        ' 9:00:00 AM# weld date.
        Assert.Equal({strPile, "SPL-7", "FP-1", "6.5", "04 Apr 2032"}, Cells(dtShown.Rows.Cast(Of DataRow).Single(), "PileNumber", "SpliceNumber", "PipeNumber", "SpliceLength", "SplicedDate"))
        Dim strText As String = PdfText(strPdf)
        File.Delete(strPdf)
        ' The PDF also has to carry the WPS, the batch, the welder's name, the comment and the 5
        ' April sign date.
        For Each strValue In {strPile, "SPL-7", "FP-1", "WPS-7", "BATCH-9", "Welded By Wendy Welder", "Weld ground smooth", "05 Apr 2032"}
            Assert.Contains(strValue, strText)
        Next
    End Sub

    <Fact>
    Public Sub Signature_SavedByTheInspection_ReloadedAndDrawnInTheReportImage()
        Dim strPile As String = "SG-" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        Dim guidID As Guid = InsertWeld(strPile, "SPL-8")
        Dim strSaved As String
        Try
            ' The logon name is set, so the signature is stored with "Quality Inspector" as its
            ' signer.
            g_strLogonFullName = "Quality Inspector"
            Using frm As New frmTabletWeldingInspection(guidID)
                frm.Show()
                frm.txtSpliceVerticalityH.Text = "1.2" : frm.txtSpliceVerticalityV.Text = "0.8"
                frm.chkToleranceHYes.Checked = True : frm.chkToleranceVYes.Checked = True : frm.chkWeldMeetInspectionYes.Checked = True
                ' The stroke starts at (20,20); each move is at y = 20 + (x - 20) \ 4, for example
                ' x = 180 gives y = 60, and it ends at (340,100).
                Mouse(frm.InkSecureSignature1, "OnMouseDown", 20, 20)
                For x = 60 To 340 Step 40
                    Mouse(frm.InkSecureSignature1, "OnMouseMove", x, 20 + (x - 20) \ 4)
                Next
                Mouse(frm.InkSecureSignature1, "OnMouseUp", 340, 100)
                ' The control's Value is read before its button is clicked, so the reload can be
                ' compared with it.
                strSaved = frm.InkSecureSignature1.Value
                frm.InkSecureSignature1.Controls.OfType(Of Button)().Single().PerformClick()
                Assert.Equal(DialogResult.OK, frm.DialogResult)
            End Using
            ' A different logon name shows that the signer read back comes from the stored record,
            ' not from whoever is logged on.
            g_strLogonFullName = "Someone Else"
            Using frm As New frmTabletWeldingInspection(guidID)
                frm.Show()
                Assert.Equal(strSaved, frm.InkSecureSignature1.Value)
                Assert.Equal("Quality Inspector", frm.InkSecureSignature1.SignersName)
            End Using
        Finally
            ' Finally puts back the logon name the other tests expect.
            g_strLogonFullName = "System Administrator"
        End Try
        Dim colInk, colBlank As Drawing.Color, strSigner As String = Nothing
        Dim strPdf As String = Path.Combine(Path.GetTempPath(), strPile & ".pdf")
        OpenSpliceReport(strPile, Sub(frmViewer)
                                      Dim drShown = CType(UserActions.All(frmViewer.crvReport).OfType(Of DataGridView)().Single().DataSource, DataTable).Rows(0)
                                      strSigner = drShown("SupervisorName")
                                      ' SupervisorSignature holds a path to an image file, which
                                      ' is opened as a bitmap.
                                      Using bmp As New Drawing.Bitmap(CStr(drShown("SupervisorSignature")))
                                          ' (181,61) lies beside the stroke line and is expected
                                          ' dark; (181,10) lies above where the stroke starts and
                                          ' is expected near white.
                                          colInk = bmp.GetPixel(181, 61) : colBlank = bmp.GetPixel(181, 10)
                                      End Using
                                      frmViewer.ExportToPDF(strPdf)
                                  End Sub)
        Assert.Equal("Quality Inspector", strSigner)
        Assert.True(colInk.GetBrightness() < 0.4, colInk.ToString())
        Assert.True(colBlank.GetBrightness() > 0.9, colBlank.ToString())
        ' In the PDF the signature is drawn as an image, not printed as its file's path.
        Assert.Contains("/Subtype /Image", File.ReadAllText(strPdf))
        ' If the signature's file path were printed, its ".jpg" would appear in the PDF text.
        Assert.DoesNotContain(".jpg", PdfText(strPdf))
        File.Delete(strPdf)
    End Sub

    <Fact>
    Public Sub SqlCeConnection_StopsAtTheLicenceRefusal()
        ' The call must throw a plain Exception whose message starts with the method's name and
        ' mentions the licence.
        Dim ex = Assert.Throws(Of Exception)(Function() mdlPrimeworks.openSqlCeConnection(g_strSqlCeConnString))
        Assert.StartsWith("openSqlCeConnection() : ", ex.Message)
        Assert.Contains("licence", ex.Message)
    End Sub

    ' ---- helpers ----

    ' A new database made through frmCreateDatabase on the fixture's server, then upgraded as the start does.
    Friend Shared Function NewDatabase(ByVal strName As String) As String
        ' Server, login and password are taken from the main connection string, so the new
        ' database is made on the same server.
        Dim scb As New SqlClient.SqlConnectionStringBuilder(g_strConnectionString)
        Using frm As New frmCreateDatabase()
            frm.Show()
            frm.txtServerName.Text = scb.DataSource : frm.txtDatabaseName.Text = strName
            frm.txtLogin.Text = scb.UserID : frm.txtPassword.Text = scb.Password
            ' Create has to finish with no message box and with DialogResult.Yes.
            Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnCreate))
            Assert.Equal(DialogResult.Yes, frm.DialogResult)
        End Using
        ' The catalogue is pointed at the new database, so both the upgrade and the returned
        ' string use it.
        scb.InitialCatalog = strName
        DoUpgradeDatabase(scb.ConnectionString, g_udDPSUpgrades)
        Return scb.ConnectionString
    End Function

    ' A splice weld as the tablet welding screen saves it, with its pipe extension.
    Private Shared Function InsertWeld(ByVal strPile As String, ByVal strSplice As String) As Guid
        ' The pipe extension row is inserted first; its ID links the weld to pipe "FP-1" and
        ' splice length "6.5".
        Dim guidExt As Guid = clsDBPipeExtension.Insert(Nothing, strPile, strSplice, Nothing, "6.5", "", Now, Nothing, "0.1", "Op", "FP-1")
        Return clsDBWelding.InsertWelding(strPile, "24", "610", strSplice, True, True, False, False, False, False, True, False, False, False, False, "",
                                          "WPS-7", "Wendy Welder", "Full pen", "BATCH-9", "1.5", True, "2.5", True, #4/4/2032 9:00:00 AM#, Now, guidExt)
    End Function

    ' Searches the splice records, picks the pile and clicks View Report; onViewer runs while the viewer is open.
    Private Shared Sub OpenSpliceReport(ByVal strPile As String, ByVal onViewer As Action(Of frmPileSpliceRecordViewer))
        ' The handler runs inside the message loop during the View Report click, so its exception
        ' is kept here and thrown after the click.
        Dim exViewer As Exception = Nothing
        Using frm As New frmPileSpliceRecordSearch(Nothing)
            frm.Show()
            frm.btnSearch.PerformClick()
            UserActions.ClickCell(frm.gridView, "Location", strPile)
            ' BeginInvoke only queues the call; it runs when messages are next pumped while the
            ' viewer is open, and Single throws unless exactly one viewer is open.
            frm.BeginInvoke(New MethodInvoker(Sub()
                                                  Dim frmViewer = Application.OpenForms.OfType(Of frmPileSpliceRecordViewer)().Single()
                                                  Try
                                                      onViewer(frmViewer)
                                                  Catch ex As Exception
                                                      exViewer = ex
                                                  End Try
                                                  ' The viewer is closed even after a failure, so the
                                                  ' View Report click can return.
                                                  frmViewer.Close()
                                              End Sub))
            StandInDb.BarButton(frm.UltraExplorerBar1, "View Report").PerformClick()
        End Using
        If exViewer IsNot Nothing Then Throw New Exception("In the viewer: " & exViewer.Message, exViewer)
    End Sub

    Private Shared Sub Mouse(ByVal ctl As Control, ByVal strEvent As String, ByVal x As Integer, ByVal y As Integer)
        ' Control's protected OnMouseDown, OnMouseMove and OnMouseUp are called through reflection
        ' with a left-button, one-click event, as if the mouse had been used on the control.
        GetType(Control).GetMethod(strEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ctl, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Private Shared Function Cells(ByVal dr As DataRow, ParamArray astrColumns() As String) As String()
        ' ToString turns DBNull into an empty string, so null cells compare as "".
        Return astrColumns.Select(Function(c) dr(c).ToString()).ToArray()
    End Function

    Friend Shared Function PdfText(ByVal strPdf As String, Optional ByVal strOption As String = "-layout") As String
        ' pdftotext writes the text to standard output when "-" is given as the output file;
        ' "-layout" keeps the page layout.
        Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", $"{strOption} ""{strPdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The output is read to the end before WaitForExit, so a full pipe cannot leave both
            ' processes waiting.
            Dim strText As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strText
        End Using
    End Function

End Class

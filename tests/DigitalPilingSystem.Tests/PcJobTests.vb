' The office (PC) jobs through their screens against the SQL Server stand-in: a pile added to the schedule
' and the schedule imported, the installation-record report shown and a batch exported to PDF, the
' invoice report built for a date range (the production report: ExportTests) and counting the pipes delivered
' to the Wheatstone site, a transfer-in entered and listed, the daily production summary of the pipes transferred
' in and the pre-drills of its dates, searched and exported, and a pipe's label printed to an A4 queue.
' Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel

<Collection("StandInDb")>
Public Class PcJobTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    ''' <summary>Until disposed, hands the first modal T that opens to act (a dialog a click opens).</summary>
    Friend Shared Function OnDialog(Of T As Form)(ByVal act As Action(Of T)) As IDisposable
        Dim blnDone As Boolean = False
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Modal)
                                   If dlg Is Nothing OrElse blnDone Then Exit Sub
                                   blnDone = True
                                   act(dlg)
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>The texts of every grid cell inside ctl.</summary>
    Friend Shared Function GridTexts(ByVal ctl As Control) As List(Of String)
        Return UserActions.All(ctl).OfType(Of DataGridView)().SelectMany(Function(v) v.Rows.Cast(Of DataGridViewRow)()) _
            .SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Select(Function(c) CStr(c.FormattedValue)).ToList()
    End Function

    Friend Shared Sub InsertPile(ByVal strPile As String, ByVal strDiameter As String)
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PileDiameter], [DrivingBands], [CreatedDate]) VALUES (NEWID(), @Pile, @Dia, 'True', GETDATE())",
                       New SqlParameter("@Pile", strPile), New SqlParameter("@Dia", strDiameter))
    End Sub

    Friend Shared Sub InsertDrive(ByVal strPile As String, ByVal dteDriven As Date)
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileInstallationRecord] ([PipeRecordID], [PipeNumber], [PileNumber], [DrivenLength], [PipeLength], [PlatformRL], [HammerDrop], [RigPlantNumber], [OperatorName], [Signature], [IsOriginalPipe], [CreatedDate]) " &
                       "VALUES (NEWID(), @Pipe, @Pile, '21.5', '24', '3.2', '1.2', 'R7', 'Op One', '', 1, @Date)",
                       New SqlParameter("@Pipe", "PP" & strPile), New SqlParameter("@Pile", strPile), New SqlParameter("@Date", dteDriven))
    End Sub

    ''' <summary>Adds a location on Location Area's add screen.</summary>
    Friend Shared Sub AddLocation(ByVal strName As String)
        Using frm As New frmLocationAddEdit(Guid.Empty)
            frm.Show()
            frm.txtLocationName.Text = strName : frm.txtLocationCode.Text = strName.Substring(0, 2)
            StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save"))
        End Using
    End Sub

    ''' <summary>The installation-record search shown, the area's records searched and the pile's row clicked.</summary>
    Friend Shared Function SearchInstallationRecords(ByVal strArea As String, ByVal strPile As String) As frmPileInsRecordSearch
        Dim frm As New frmPileInsRecordSearch(Nothing)
        frm.Show()
        Application.DoEvents()
        frm.cboPileArea.SetItemChecked(Enumerable.Range(0, frm.cboPileArea.Items.Count).First(Function(i) frm.cboPileArea.GetItemText(frm.cboPileArea.Items(i)) = strArea), True)
        frm.btnSearch.PerformClick()
        UserActions.ClickCell(frm.gridView, "PileNumber", strPile)
        Return frm
    End Function

    ' Pipes of the given diameters and driving-band choices added on the pipe screen, then transferred in on the
    ' given date at the Wheatstone site by its user, after a start that finds the site; the location is kept.
    Friend Shared Sub ReceiveAtWheatstone(ByVal strArea As String, ByVal dteIn As Date, ByVal astrDiameter() As String, ByVal aintBand() As Integer)
        Dim astrKeep() As String = {g_strCurrentLocationID, g_strCurrentLocationName}
        AddLocation("Wheatstone")
        LoadConfiguration()
        StandInDb.ChooseLocation("Wheatstone")
        Try
            For i As Integer = 0 To astrDiameter.Length - 1
                Using frm As New frmPipeAddEdit(Guid.Empty)
                    frm.Show()
                    frm.txtPipeNo.Text = strArea & "-" & i : frm.txtDiameter.Text = astrDiameter(i) : frm.txtWallThickness.Text = "12.7"
                    frm.txtLength.Text = "12" : frm.txtCoatingLength.Text = "10" : frm.cboDrivingBand.SelectedIndex = aintBand(i)
                    StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save"))
                End Using
                Using frm As New frmPipeTransferInAddEdit(Guid.Empty)
                    frm.Show()
                    frm.txtDeliveryNo.Text = "CN-" & strArea : frm.txtPipeCode.Text = strArea & "-" & i
                    frm.dtpTransferDate.Value = dteIn
                    StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save"))
                End Using
            Next
        Finally
            g_strCurrentLocationID = astrKeep(0) : g_strCurrentLocationName = astrKeep(1)
        End Try
    End Sub

    <Fact>
    Public Sub PileSchedule_PileAddedFromTheViewIsListed()
        Dim strPile As String = ExportTests.NewArea("JA") & "-101"
        Using frm As New frmPileScheduleView(Nothing)
            frm.Show()
            Application.DoEvents()
            Using OnDialog(Of frmPileAddEdit)(Sub(dlg)
                                                   dlg.txtPileNo.Text = strPile : dlg.txtDiameter.Text = "610" : dlg.txtWallThickness.Text = "12.7"
                                                   dlg.txtLength.Text = "24" : dlg.txtCoatingLength.Text = "18"
                                                   StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                   dlg.Close()
                                               End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Add").PerformClick()
            End Using
            Assert.Contains(strPile, GridTexts(frm.gridView))
        End Using
        Assert.Equal("24", StandInDb.Scalar("SELECT [Length] FROM [PileSchedule] WHERE [PileNumber] = @Pile", New SqlParameter("@Pile", strPile)))
    End Sub

    <Fact>
    Public Sub PileSchedule_ImportedFromAWorkbook()
        ' Configuration 1 reads its own layout: a caption row, three rows it skips, then a pile a row in 21 columns.
        Assert.Equal(DPSVersionSystem.Valbedex, CType(g_DPSConfiguration.DPSVersionID, DPSVersionSystem))
        Dim strPile As String = ExportTests.NewArea("JI") & "-7"
        Dim strFile As String = ScheduleWorkbook(strPile, "610")

        Using frm As New frmPileScheduleView(Nothing)
            frm.Show()
            Application.DoEvents()
            Using ctx As New PostsTo(frm), answer = OnDialog(Of frmPileScheduleImport)(Sub(dlg)
                                                                                            dlg.txtPath.Text = strFile
                                                                                            dlg.btnImport.PerformClick()
                                                                                            dlg.Close()
                                                                                        End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Import Pile Schedule").PerformClick()
            End Using
            Assert.Contains(strPile, GridTexts(frm.gridView))
        End Using
        File.Delete(strFile)
        Dim dt As DataTable = clsDBPileSchedule.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strPile)})
        Assert.Equal("610", dt.Rows(0)("PileDiameter"))
        Assert.Equal("Fixed", dt.Rows(0)("FixedFreeHead"))
        Assert.Equal("24", dt.Rows(0)("Length"))
    End Sub

    <Fact>
    Public Sub PileSchedule_ReimportedByItsShortNumber_KeepsTheFullNumber()
        ' A sheet's number of three parts is looked up by its first and last part: "AREA-N-7" is the pile "AREA-N-3-7".
        Dim strArea As String = ExportTests.NewArea("JS")
        Dim strPile As String = strArea & "-N-3-7"
        ImportSchedule(strPile, "610")
        ImportSchedule(strArea & "-N-7", "762")
        Dim dt As DataTable = clsDBPileSchedule.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strPile)})
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("762", dt.Rows(0)("PileDiameter"))
        Assert.Equal(0, clsDBPileSchedule.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strArea & "-N-7")}).Rows.Count)
    End Sub

    ''' <summary>A workbook of configuration 1's layout holding one pile; returns its path.</summary>
    Private Shared Function ScheduleWorkbook(ByVal strPile As String, ByVal strDiameter As String) As String
        Dim strFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xlsx")
        Dim book As New Workbook()
        book.SetCurrentFormat(WorkbookFormat.Excel2007)
        Dim sheet As Worksheet = book.Worksheets.Add("Schedule")
        Dim astrPile As String() = {strPile, "Yes", "2.5", "Yes", "Fixed", strDiameter, "12.7", "1000", "2000", "3", "2", "0", "2", "1", "0", "1", "-10", "0", "-2", "-20", "24"}
        For c As Integer = 0 To 20
            sheet.Rows(0).Cells(c).Value = "Column " & c
            sheet.Rows(4).Cells(c).Value = astrPile(c)
        Next
        book.Save(strFile)
        Return strFile
    End Function

    ''' <summary>Imports one pile of configuration 1's layout on the schedule import screen.</summary>
    Private Shared Sub ImportSchedule(ByVal strPile As String, ByVal strDiameter As String)
        Dim strFile As String = ScheduleWorkbook(strPile, strDiameter)
        Using frm As New frmPileScheduleImport(Guid.Empty), dlg As New ImportTests.Answerer(frm, strFile)
            frm.txtPath.Text = strFile
            frm.btnImport.PerformClick()
            Assert.Equal(0, dlg.Boxes)
        End Using
        File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub InstallationRecord_ReportShown_AndBatchExportedToPdf()
        Dim strArea As String = ExportTests.NewArea("JR")
        Dim strPile As String = strArea & "-5"
        InsertPile(strPile, "610")
        InsertDrive(strPile, New Date(2020, 4, 2, 9, 30, 0))
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), strArea)
        Directory.CreateDirectory(strFolder)

        Using frm As frmPileInsRecordSearch = SearchInstallationRecords(strArea, strPile)
            Dim lstShown As New List(Of String)
            Using OnDialog(Of frmPileInsllRecordViewer)(Sub(dlg)
                                                             lstShown.AddRange(GridTexts(dlg))
                                                             dlg.btnClose.PerformClick()
                                                         End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "View Report").PerformClick()
            End Using
            Assert.Contains(strPile, lstShown)

            frm.btnSelectAll.PerformClick()
            frm.folderBrowserDlg.SelectedPath = strFolder
            Using ctx As New PostsTo(frm), answer = UserActions.AnswerDialogs(Nothing)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Batch Export").PerformClick()
            End Using
        End Using
        Dim strPdf As String = Path.Combine(strFolder, strPile & ".pdf")
        Assert.True(File.Exists(strPdf))
        Assert.Contains(strPile, ReportSyncTests.PdfText(strPdf))
        ' The piling engineer's signature is drawn as an image, not printed as its file's path.
        Assert.Contains("/Subtype /Image", File.ReadAllText(strPdf))
        Assert.DoesNotContain(".jpg", ReportSyncTests.PdfText(strPdf))
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub InstallationRecord_PdfHoldsTheBlowCountsOfTheIPilerCreatedForThePile()
        Dim strArea As String = ExportTests.NewArea("JB")
        Dim strPile As String = strArea & "-1"
        InsertPile(strPile, "610")
        InsertDrive(strPile, New Date(2020, 4, 3, 9, 30, 0))
        ' The template's first three blows typed at depths 10, 20 and 30: two fall in the first band.
        Using dlg As New frmIPilerCreateNew(Nothing)
            Using New ImportTests.Answerer(dlg, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates", "iPilerTemplate.xls"))
                dlg.btnLoadFromExcel.PerformClick()
            End Using
            dlg.cboPileArea.SelectedIndex = dlg.cboPileArea.FindStringExact(strArea)
            Dim view As DataGridView = UserActions.ViewOf(dlg.gridView)
            For r As Integer = 0 To 2
                view.CurrentCell = view.Rows(r).Cells("TP")
                UserActions.TypeIntoActiveCell(dlg.gridView, CStr(10 * (r + 1)))
            Next
            dlg.txtPileNumber.Text = strPile
            Using UserActions.AnswerDialogs(Nothing)
                dlg.btnSave.PerformClick()
            End Using
        End Using
        Dim strPdf As String = Path.Combine(Path.GetTempPath(), strPile & ".pdf")
        Using frm As frmPileInsRecordSearch = SearchInstallationRecords(strArea, strPile)
            Using OnDialog(Of frmPileInsllRecordViewer)(Sub(dlg)
                                                             dlg.ExportToPDF(strPdf)
                                                             dlg.btnClose.PerformClick()
                                                         End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "View Report").PerformClick()
            End Using
        End Using
        Dim strText As String = ReportSyncTests.PdfText(strPdf)
        File.Delete(strPdf)
        Assert.Contains("BlowCount1: 2", strText)
    End Sub

    <Fact>
    Public Sub InvoiceReport_WeeklyCountsTheInstalledPiles()
        Dim strArea As String = ExportTests.NewArea("JV")
        For i As Integer = 1 To 2
            InsertPile(strArea & "-" & i, "610")
            InsertDrive(strArea & "-" & i, New Date(2022, 5, 10 + i, 11, 0, 0))
        Next
        Using frm As frmInvoiceReport = SearchWeek(New Date(2022, 5, 14))
            ' Sheet rows from 8 become grid rows; the week's 610mm row is sheet row 11, column 6 the piles installed.
            Dim view = UserActions.ViewOf(frm.dgWeekly)
            Assert.Equal("610.0mm", view.Rows(3).Cells(2).FormattedValue)
            Assert.Equal("2", view.Rows(3).Cells(6).FormattedValue)
            Dim sheet = ExportTests.Export(frm, frm.UltraExplorerBar1, Path.Combine(Path.GetTempPath(), strArea & ".xlsx"))
            Assert.Equal(New Object() {"610.0mm", 2.0}, {sheet.Rows(11).Cells(2).Value, sheet.Rows(11).Cells(6).Value})
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceReport_WeekOverTwoMonths_CountsEachDiameterOnItsRow()
        ' The week ending Saturday 2 November 2019 starts in October.
        Dim strArea As String = ExportTests.NewArea("JM")
        For Each pile In {Tuple.Create("-1", "457", New Date(2019, 10, 31, 11, 0, 0)), Tuple.Create("-2", "457", New Date(2019, 11, 1, 11, 0, 0)), Tuple.Create("-3", "610", New Date(2019, 11, 1, 11, 0, 0))}
            InsertPile(strArea & pile.Item1, pile.Item2)
            InsertDrive(strArea & pile.Item1, pile.Item3)
        Next
        Using frm As frmInvoiceReport = SearchWeek(New Date(2019, 11, 2))
            ' Piles installed: both 457mm piles on the 457mm row, the 610mm pile on its own.
            Dim view = UserActions.ViewOf(frm.dgWeekly)
            Assert.Equal({"457.0mm", "2"}, {view.Rows(2).Cells(2).FormattedValue, view.Rows(2).Cells(6).FormattedValue})
            Assert.Equal({"610.0mm", "1"}, {view.Rows(3).Cells(2).FormattedValue, view.Rows(3).Cells(6).FormattedValue})
        End Using
    End Sub

    ''' <summary>The invoice report, shown and searched for the week ending dteWeekEnd.</summary>
    Private Shared Function SearchWeek(ByVal dteWeekEnd As Date) As frmInvoiceReport
        Dim frm As New frmInvoiceReport(Nothing)
        frm.Show()
        Application.DoEvents()
        frm.dtpStartDate.Value = dteWeekEnd
        frm.dtpEndDate.Value = dteWeekEnd
        Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnSearchWeeklyReport))
        Return frm
    End Function

    <Fact>
    Public Sub InvoiceReport_CountsThePipesTransferredInAtWheatstone()
        ' Two 610 pipes received at the Wheatstone site, one without driving bands.
        ReceiveAtWheatstone(ExportTests.NewArea("WS"), New Date(2022, 5, 12, 9, 0, 0), {"610", "610"}, {0, 1})
        Using frm As frmInvoiceReport = SearchWeek(New Date(2022, 5, 14))
            ' The week's 610mm row: delivered with bands, without, in all.
            Assert.Equal({"1", "1", "2"}, Enumerable.Range(3, 3).Select(Function(c) UserActions.ViewOf(frm.dgWeekly).Rows(3).Cells(c).FormattedValue))
        End Using
    End Sub

    <Fact>
    Public Sub PipeTransferIn_EnteredAndListed()
        Dim strYard As String = "Yard " & Guid.NewGuid.ToString("N")
        AddLocation(strYard)
        StandInDb.ChooseLocation(strYard)
        Dim guidLocation As New Guid(g_strCurrentLocationID)
        Dim strPipe As String = "TI" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Using frm As New frmPipeTransferIn(Nothing)
            frm.Show()
            Application.DoEvents()
            Using OnDialog(Of frmPipeTransferInAddEdit)(Sub(dlg)
                                                             dlg.txtDeliveryNo.Text = "CN-" & strPipe : dlg.txtPipeCode.Text = strPipe
                                                             StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                             dlg.Close()
                                                         End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Add").PerformClick()
            End Using
            ' Received at the current location, and listed under it.
            Assert.Equal(guidLocation, frm.cboLocation.SelectedValue)
            Assert.Equal({strPipe, strYard}, GridTexts(frm.gridView).Where(Function(t) t = strPipe OrElse t.StartsWith("Yard ")))
        End Using
    End Sub

    <Fact>
    Public Sub DailyProductionSummary_CountsTheDeliveriesAndPreDrillsOfTheDates_AndExportsThem()
        Dim strKey As String = ExportTests.NewArea("DP")
        Using frm As New frmDailyProductionReport(Nothing)
            frm.Show()
            Application.DoEvents()
            Assert.Equal(1, StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Export Excel")))
            Dim shown = Function() frm.UltraDataSource1.Band.Columns.Select(Function(c) CDec(UserActions.ViewOf(frm.gridView).Rows(0).Cells(c.Key).Value)).ToArray()
            ' Today's figures so far; the pipes and pre-drills below add to them.
            frm.btnSearch.PerformClick()
            Dim adecBefore As Decimal() = shown()

            ' Three pipes delivered today: 610 with and without driving bands, 457 with them.
            ReceiveAtWheatstone(strKey, Date.Now, {"610", "610", "457"}, {0, 1, 0})
            ' Three pre-drills recorded on the tablet today: two by rig 26, one by rig 27.
            For Each pair In {Tuple.Create("26", "3.500"), Tuple.Create("26", "2.250"), Tuple.Create("27", "4.000")}
                Using frmDrill As New frmTabletPreDrilling(Guid.Empty, "DP", strKey & pair.Item2)
                    frmDrill.Show()
                    frmDrill.cboRigNo.SelectedIndex = frmDrill.cboRigNo.FindStringExact(pair.Item1)
                    frmDrill.txtActualDepth.Text = pair.Item2
                    frmDrill.btnDry.PerformClick()
                    Call New TabletTests.Chain().Run(StandInDb.BarButton(frmDrill, "Save & Close"))
                End Using
            Next

            frm.btnSearch.PerformClick()
            Dim adecShown As Decimal() = shown()
            ' 355.6, 457 and 610 with bands, without and in total, the totals, then rig 26, rig 27 and both: number and metres.
            Assert.Equal(New Decimal() {0, 0, 0, 1, 0, 1, 1, 1, 2, 2, 1, 3, 2, 5.75D, 1, 4, 3, 9.75D}, adecShown.Zip(adecBefore, Function(a, b) a - b))
            Assert.Equal("1", frm.lblTotalRecord.Text)
            Dim sheet As Worksheet = ExportTests.Export(frm, frm.UltraExplorerBar1, Path.Combine(Path.GetTempPath(), strKey & ".xlsx"))
            Assert.Equal("PREDRILLRIG26LINM", sheet.Rows(6).Cells(13).Value)
            Assert.Equal(adecShown.Select(Function(d) CDbl(d)), Enumerable.Range(0, 18).Select(Function(c) CDbl(sheet.Rows(7).Cells(c).Value)))

            ' A range that holds nothing shows one row of zeros.
            frm.dtpStartDate.Value = New Date(2001, 3, 5) : frm.dtpEndDate.Value = New Date(2001, 3, 6)
            frm.btnSearch.PerformClick()
            Assert.True(shown().All(Function(d) d = 0))
            Assert.Equal("1", frm.lblTotalRecord.Text)
        End Using
    End Sub

    ' A pipe added on the pipe screen and its label printed on Print Pipe Label to the printer chosen in the
    ' settings, the A4 CUPS-PDF queue DPS-A4 that .ci/run makes (it writes ~/PDF): the whole number and every
    ' line lie inside the page.
    <Fact>
    Public Sub PipeLabel_PrintedWholeInsideThePage()
        Dim strPipe As String = ExportTests.NewArea("PL")
        g_strPrinterName = "DPS-A4"
        Using frm As New frmPipeAddEdit(Guid.Empty)
            frm.Show()
            frm.txtPipeNo.Text = strPipe : frm.txtHeatNo.Text = "H" & strPipe : frm.txtCoilNo.Text = "C" & strPipe : frm.txtDiameter.Text = "1219"
            frm.txtWallThickness.Text = "19.05" : frm.txtLength.Text = "12.345" : frm.txtCoatingLength.Text = "10.5" : frm.cboDrivingBand.SelectedIndex = 0
            StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save"))
        End Using
        Dim dirPdf As New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim dteSent As Date = Date.Now.AddSeconds(-1)
        Using frm As New frmPipePrintLabel(Nothing)
            frm.Show()
            frm.txtPipeNumber.Text = strPipe
            Assert.Empty(New TabletTests.Chain().Run(frm.btnPrint).Messages)
        End Using
        Dim fiPdf As FileInfo = Nothing
        Dim dteWait As Date = Date.Now.AddSeconds(60)
        Do Until fiPdf IsNot Nothing OrElse Date.Now > dteWait
            Threading.Thread.Sleep(1000)
            If dirPdf.Exists Then fiPdf = dirPdf.GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime > dteSent AndAlso f.Length > 0)
        Loop
        Assert.NotNull(fiPdf)
        Dim strBoxes As String = ReportSyncTests.PdfText(fiPdf.FullName, "-bbox")
        Dim mPage = Text.RegularExpressions.Regex.Match(strBoxes, "<page width=""([\d.]+)"" height=""([\d.]+)""")
        Dim words = Text.RegularExpressions.Regex.Matches(strBoxes, "<word xMin=""([-\d.]+)"" yMin=""([-\d.]+)"" xMax=""([-\d.]+)"" yMax=""([-\d.]+)"">([^<]*)<").Cast(Of Text.RegularExpressions.Match)().ToList()
        Dim astrWanted() As String = {strPipe, "C" & strPipe, "Thickness:", "19.05", "Length:", "12.345", "10.5"}
        Assert.Equal(astrWanted, astrWanted.Where(Function(t) words.Any(Function(w) w.Groups(5).Value = t)))
        Assert.All(words, Sub(w) Assert.True(CDbl(w.Groups(1).Value) >= 0 AndAlso CDbl(w.Groups(2).Value) >= 0 AndAlso
                                             CDbl(w.Groups(3).Value) <= CDbl(mPage.Groups(1).Value) AndAlso CDbl(w.Groups(4).Value) <= CDbl(mPage.Groups(2).Value), w.Value))
    End Sub

End Class

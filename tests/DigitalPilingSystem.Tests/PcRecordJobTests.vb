' Jobs of the PC record screens: a pile added to the schedule and edited from its list
' keeps what the edit leaves alone, one imported without a wall thickness edited there, an installation record
' removed from the installation-record list, a rake correction that is no number refused there.
' Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient

''' <summary>
''' Collection("StandInDb") puts these tests in that xUnit collection, so they run one at a time
''' with the other classes in it and share its fixture instance.
''' </summary>
<Collection("StandInDb")>
Public Class PcRecordJobTests

    ''' <summary>
    ''' The fixture is requested only so xUnit creates it before any test here runs; the instance is
    ''' not kept.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub PileSchedule_PileEditedFromTheView_KeepsItsDrivingBandsAndLevels()
        ' A new area name with "-1" appended gives a pile number that no earlier run has written.
        Dim strPile As String = ExportTests.NewArea("RE") & "-1"
        Using frm As New frmPileScheduleView(Nothing)
            frm.Show()
            ' DoEvents lets the shown schedule form handle its pending messages before its buttons
            ' are clicked.
            Application.DoEvents()
            ' The dialog handler is set up before Add is clicked inside the same Using, so it is
            ' in place when the click opens frmPileAddEdit; leaving the Using ends it.
            Using PcJobTests.OnDialog(Of frmPileAddEdit)(Sub(dlg)
                                                              dlg.txtPileNo.Text = strPile : dlg.txtDiameter.Text = "610" : dlg.txtWallThickness.Text = "12.7"
                                                              ' Index 1 of the driving-band box and index 0 of the
                                                              ' predrill box are what the last assertion reads
                                                              ' back as "No" and "Yes".
                                                              dlg.txtLength.Text = "24" : dlg.txtCoatingLength.Text = "18" : dlg.cboDrivingBand.SelectedIndex = 1
                                                              dlg.cboPredrill.SelectedIndex = 0 : dlg.txtPredrillDepth.Text = "2.5" : dlg.txtPilePlatformLevel.Text = "3.2"
                                                              dlg.txtPileCutoffLevel.Text = "1.5" : dlg.txtDesignToe.Text = "-20" : dlg.txtTensionPlugLength.Text = "1.2"
                                                              StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                              ' The dialog is closed by hand after Save, so the
                                                              ' Add click can return to the test.
                                                              dlg.Close()
                                                          End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Add").PerformClick()
            End Using
            ' The new pile's row has to be selected first, so Edit opens the dialog on that pile.
            UserActions.ClickCell(frm.gridView, "PileNumber", strPile)
            Using PcJobTests.OnDialog(Of frmPileAddEdit)(Sub(dlg)
                                                              ' Only the length changes, from 24 to 30; every
                                                              ' other field must keep the value given at Add.
                                                              dlg.txtLength.Text = "30"
                                                              StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                          End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Edit").PerformClick()
            End Using
            Assert.Contains("30", PcJobTests.GridTexts(frm.gridView))
        End Using
        ' Rows(0) throws if no schedule row has this pile number, so a lost pile fails here.
        Dim dr As DataRow = clsDBPileSchedule.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strPile)}).Rows(0)
        ' The arrays are compared element by element as Object values, so each column must come
        ' back as text equal to what was typed, with only Length changed by the edit.
        Assert.Equal({"30", "No", "Yes", "2.5", "3.2", "1.5", "-20", "1.2"},
                     {dr("Length"), dr("DrivingBands"), dr("PredrillRequired"), dr("PredrillDepth"), dr("PilingPlatformLevel"), dr("PileCutOffLevel"), dr("PileToeRL"), dr("TensionPlugLength")})
    End Sub

    <Fact>
    Public Sub PileSchedule_PileImportedWithoutWallThickness_EditedFromTheView()
        ' Configuration 2's sheet: a caption row, a row it skips, then a pile in 23 columns; its import stores no
        ' wall thickness or coating length, which the edit screen asks for.
        Dim strPile As String = ExportTests.NewArea("RL") & "-1", intVersion As Integer = g_DPSConfiguration.DPSVersionID
        ' A GUID in the file name keeps runs from overwriting each other's workbook in the temp
        ' folder.
        Dim strFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xlsx")
        Dim book As New Infragistics.Documents.Excel.Workbook()
        ' The workbook is written in the 2007 format to match its .xlsx extension.
        book.SetCurrentFormat(Infragistics.Documents.Excel.WorkbookFormat.Excel2007)
        Dim sheet = book.Worksheets.Add("Schedule")
        ' c runs from 0 to 22, which gives the 23 columns.
        For c As Integer = 0 To 22
            ' Row 0 holds the captions and row 1 is left empty as the skipped row; the pile is on
            ' row 2.
            sheet.Rows(0).Cells(c).Value = "Column " & c
            ' Column 0 gets the pile number, column 1 stays empty, column 4 gets diameter 610 and
            ' the others get "1"; for example, cell 4 of row 2 holds "610".
            sheet.Rows(2).Cells(c).Value = If(c = 0, strPile, If(c = 1, "", If(c = 4, "610", "1")))
        Next
        book.Save(strFile)
        ' The import reads the sheet by the configuration version, so LANLADOR is set here and the
        ' saved intVersion is put back in Finally.
        g_DPSConfiguration.DPSVersionID = DPSVersionSystem.LANLADOR
        Try
            Using frm As New frmPileScheduleImport(Guid.Empty), dlg As New ImportTests.Answerer(frm, strFile)
                frm.txtPath.Text = strFile
                frm.btnImport.PerformClick()
            End Using
            Using frm As New frmPileScheduleView(Nothing)
                frm.Show()
                ' Search has to run before the cell is clicked, so the imported pile is in the
                ' grid.
                frm.btnSearch.PerformClick()
                UserActions.ClickCell(frm.gridView, "PileNumber", strPile)
                ' The handler fills in the two missing fields and clicks Save; Run then clicks
                ' Edit and collects every message shown while it runs.
                Dim chn As TabletTests.Chain = New TabletTests.Chain().On(Of frmPileAddEdit)(Sub(dlg)
                                                                                                  dlg.txtWallThickness.Text = "12.7" : dlg.txtCoatingLength.Text = "18"
                                                                                                  StandInDb.BarButton(dlg.UltraExplorerBar1, "Save").PerformClick()
                                                                                              End Sub).Run(StandInDb.BarButton(frm.UltraExplorerBar1, "Edit"))
                ' Exactly one message is expected, which means the save was not refused for the
                ' missing wall thickness or coating length.
                Assert.Equal({"Updated successfully!"}, chn.Messages)
            End Using
        Finally
            ' The version is restored and the workbook deleted even when the import or the edit
            ' fails.
            g_DPSConfiguration.DPSVersionID = intVersion
            File.Delete(strFile)
        End Try
        Dim dr As DataRow = clsDBPileSchedule.GetDataTable(New SqlParameter() {New SqlParameter("@PileNumber", strPile)}).Rows(0)
        ' 610 comes from column 4 of the sheet, and 12.7 and 18 come from the edit.
        Assert.Equal({"610", "12.7", "18"}, {dr("PileDiameter"), dr("WallThickness"), dr("CoatingLength")})
    End Sub

    <Fact>
    Public Sub InstallationRecord_RemovedRecordLeavesTheList()
        Dim strArea As String = ExportTests.NewArea("RR")
        ' Two piles, each with a drive on its own morning (1 and 2 June 2021), so the list has one
        ' row to remove and one to keep.
        For i As Integer = 1 To 2
            PcJobTests.InsertPile(strArea & "-" & i, "610")
            PcJobTests.InsertDrive(strArea & "-" & i, New Date(2021, 6, i, 9, 0, 0))
        Next
        ' The search is opened on the area with pile "-2" as its target, which is the record that
        ' Remove Pile then acts on.
        Using frm As frmPileInsRecordSearch = PcJobTests.SearchInstallationRecords(strArea, strArea & "-2")
            ' The removal is confirmed and nothing else is shown.
            Dim chn As TabletTests.Chain = New TabletTests.Chain().Run(StandInDb.BarButton(frm.UltraExplorerBar1, "Remove Pile"))
            ' The confirmation is the only message; any error box would add a second entry.
            Assert.Equal({"Are you sure you want to delete this record?"}, chn.Messages)
            ' Only visible rows are counted, so a removed row that stays in the grid but is hidden
            ' passes.
            Assert.Equal({strArea & "-1"}, UserActions.ViewOf(frm.gridView).Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("PileNumber").Value)))
        End Using
        ' Scalar takes the first column of the first row; the only active record left must be pile
        ' "-1".
        Assert.Equal(strArea & "-1", StandInDb.Scalar("SELECT [PileNumber] FROM [PileInstallationRecord] WHERE [PileNumber] LIKE @Area AND [IsActive] = 1", New SqlParameter("@Area", strArea & "-%")))
        ' The removed record is still in the table with IsActive = 0, so removal flags the row
        ' rather than deleting it.
        Assert.Equal(1, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [PileInstallationRecord] WHERE [PileNumber] LIKE @Area AND [IsActive] = 0", New SqlParameter("@Area", strArea & "-%"))))
    End Sub

    <Fact>
    Public Sub InstallationRecord_RakeCorrectionThatIsNoNumberRefused()
        Dim strArea As String = ExportTests.NewArea("RC")
        PcJobTests.InsertPile(strArea & "-1", "610")
        PcJobTests.InsertDrive(strArea & "-1", New Date(2021, 6, 3, 9, 0, 0))
        Using frm As frmPileInsRecordSearch = PcJobTests.SearchInstallationRecords(strArea, strArea & "-1")
            ' AnswerDialogs answers any box that the cell edits raise, so the invalid entry cannot
            ' block the test.
            Using UserActions.AnswerDialogs(Nothing)
                ' A valid value is stored first, so there is a saved value for the refused one to
                ' leave alone.
                frm.gridView.ActiveRow.Cells("RakeCorrection").Value = "0.5"
                frm.gridView.ActiveRow.Cells("RakeCorrection").Value = "abc"
            End Using
        End Using
        ' The stored rake correction is still "0.5" after "abc" was entered.
        Assert.Equal("0.5", StandInDb.Scalar("SELECT [RakeCorrection] FROM [RakeCorrection] WHERE [PileNumber] = @Pile", New SqlParameter("@Pile", strArea & "-1")))
    End Sub

End Class

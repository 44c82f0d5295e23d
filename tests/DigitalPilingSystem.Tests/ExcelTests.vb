' Excel import and export through the program's forms: a workbook made with Infragistics.Documents.Excel is
' imported by frmUserImportStatus, and frmPileAreaSummary's Export writes the searched rows to a workbook that
' is read back. Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel

<Collection("StandInDb")>
Public Class ExcelTests

    <Fact>
    Public Sub UserImport_InsertsGoodRows_AndReportsABlankPassword()
        ' A random eight-character suffix keeps the user names new on each run; the bad row's name
        ' is the good one plus x.
        Dim strGood As String = "imp" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim strBad As String = strGood & "x"
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strGood & ".xlsx")
        Dim book As New Workbook()
        book.SetCurrentFormat(WorkbookFormat.Excel2007)
        Dim sheet As Worksheet = book.Worksheets.Add("Users")
        ' The first row holds the column headers; the second user is complete and the third has a
        ' blank password.
        Dim rows As String()() = {New String() {"UserName", "FirstName", "LastName", "Password", "Position"},
                                  New String() {strGood, "Gina", "Tester", "secret", "Operator"},
                                  New String() {strBad, "No", "Password", "", "Operator"}}
        For r = 0 To rows.Length - 1
            For c = 0 To 4
                sheet.Rows(r).Cells(c).Value = rows(r)(c)
            Next
        Next
        book.Save(strFile)

        Using frm As New frmUserImportStatus(strFile), ctx As New PostsTo(frm)
            frm.Show()
            ' The import runs while the form is shown: the loop pumps window messages until the
            ' status label reads Done and gives up after 60 seconds, so a stuck import fails the
            ' asserts instead of hanging.
            Dim dteStop As Date = Date.Now.AddSeconds(60)
            While frm.lblStatus.Text <> "Done" AndAlso Date.Now < dteStop
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Dim lines = frm.lstStatus.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToList()
            Assert.Contains(strGood & ": Inserted successfully.", lines)
            Assert.Contains(strBad & ": Password is blank.", lines)
        End Using
        File.Delete(strFile)
        ' The complete row reached the Users table and the row with the blank password did not.
        Assert.Equal("Gina", StandInDb.Scalar("SELECT [FirstName] FROM [Users] WHERE [UserName] = @Name", New SqlParameter("@Name", strGood)))
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [Users] WHERE [UserName] = @Name", New SqlParameter("@Name", strBad))))
    End Sub

    <Fact>
    Public Sub PileAreaSummary_ExportWritesTheSearchedRows()
        Dim strArea As String = ExportTests.NewArea("GT")
        Dim strPile As String = strArea & "-101"
        Dim strPipe As String = "gtp" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A scheduled pile, a pipe and an installation that joins them are written straight to the
        ' database under a fresh area.
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PileDiameter]) VALUES (NEWID(), @Pile, '610')", New SqlParameter("@Pile", strPile))
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [Pipe] ([PipeID], [PipeNumber], [HeatNo], [CoilNo], [ConnoteNo], [ManufacturedBy]) VALUES (NEWID(), @Pipe, 'H-7', 'C-9', 'CN-1', 'Mill A')", New SqlParameter("@Pipe", strPipe))
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileInstallationRecord] ([PipeRecordID], [PipeNumber], [PileNumber], [CreatedDate]) VALUES (NEWID(), @Pipe, @Pile, @Date)",
                       New SqlParameter("@Pipe", strPipe), New SqlParameter("@Pile", strPile), New SqlParameter("@Date", New Date(2024, 3, 5, 10, 0, 0)))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strArea & ".xlsx")

        Dim sheet As Worksheet
        Using frm As New frmPileAreaSummary(Nothing)
            frm.Show()
            Application.DoEvents()
            ' DoEvents after Show and after the click lets the form process them before the export
            ' reads its results.
            frm.btnSearch.PerformClick()
            Application.DoEvents()
            sheet = ExportTests.Export(frm, frm.UltraExplorerBar1, strFile)
        End Using

        ' The column headers sit on the seventh row (index 6), with the pile number in the second
        ' column and the data rows from index 7.
        Assert.Equal("PILE NUMBER", sheet.Rows(6).Cells(1).Value)
        Dim row = ExportTests.RowOf(sheet, 7, 1, strPile)
        Assert.Equal(strArea, row.Cells(0).Value)
        ' The 10:00 installation time is dropped, and the cell holds only the date.
        Assert.Equal(New Date(2024, 3, 5), row.Cells(2).Value)
        ' The pipe number was inserted in lower case and is exported in upper case.
        Assert.Equal(strPipe.ToUpper(), row.Cells(3).Value)
        Assert.Equal("Mill A", row.Cells(4).Value)
        Assert.Equal("H-7", row.Cells(5).Value)
    End Sub

End Class

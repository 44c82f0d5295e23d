' The Excel exports of the report forms: rows put into the database, the form's search run, its Export Excel
' item answered with a file name, and the workbook read back. Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel

''' <summary>
''' Tests in the same xUnit collection never run in parallel with one another, so tests sharing the
''' test database don't interleave their inserts and searches.
''' </summary>
<Collection("StandInDb")>
Public Class ExportTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    ''' <summary>
    ''' Adds the first six hex digits of a new GUID in upper case, so "XT" gives e.g. "XT3F9A1C";
    ''' each test then searches data that no other run can match.
    ''' </summary>
    Friend Shared Function NewArea(ByVal strPrefix As String) As String
        Return strPrefix & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper()
    End Function

    ''' <summary>A pile of the schedule and its completed drive on dteDriven.</summary>
    Friend Shared Sub InsertDrivenPile(ByVal strPile As String, ByVal dteDriven As Date)
        ' Stores its text columns as strings such as '21.5'. The exports below write the driven
        ' length back as text in one report and as the number 21.5 in another.
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PileDiameter], [WallThickness], [TipElevation], [CreatedDate]) VALUES (NEWID(), @Pile, '610', '12.7', '-18', GETDATE())",
                       New SqlParameter("@Pile", strPile))
        ' The record is marked completed and original pipe. Its pipe number is "PP" plus the pile
        ' number, which is the value the turnover export shows in cell 4.
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileInstallationRecord] ([PipeRecordID], [PipeNumber], [PileNumber], [DrivenLength], [PipeLength], [PlatformRL], [FinalSetPer10Blows], [RigPlantNumber], [IsCompleted], [IsOriginalPipe], [CreatedDate]) " &
                       "VALUES (NEWID(), @Pipe, @Pile, '21.5', '24', '3.2', '15', 'R7', 1, 1, @Date)",
                       New SqlParameter("@Pipe", "PP" & strPile), New SqlParameter("@Pile", strPile), New SqlParameter("@Date", dteDriven))
    End Sub

    ''' <summary>Clicks the form's export item (Export Excel unless strItem names another), typing strFile into the save dialog, and loads the workbook.</summary>
    Friend Shared Function Export(ByVal frm As Form, ByVal bar As Control, ByVal strFile As String, Optional ByVal strItem As String = "Export Excel") As Worksheet
        ' The dialog answerer's timer must be running before the click, because the click opens a
        ' modal save dialog and returns only after it closes. Disposing it afterwards stops it
        ' from answering later dialogs.
        Using UserActions.AnswerDialogs(strFile)
            StandInDb.BarButton(bar, strItem).PerformClick()
        End Using
        ' Only the first worksheet is read. The file is then deleted, so a later run that gets the
        ' same name starts with no workbook.
        Dim sheet As Worksheet = Workbook.Load(strFile).Worksheets(0)
        File.Delete(strFile)
        Return sheet
    End Function

    ''' <summary>The sheet row from intFirst on whose cell intCol holds value.</summary>
    Friend Shared Function RowOf(ByVal sheet As Worksheet, ByVal intFirst As Integer, ByVal intCol As Integer, ByVal value As Object) As WorksheetRow
        ' Scans from row intFirst on, comparing with Object.Equals. First throws if no cell
        ' matches, which fails the calling test.
        Return Enumerable.Range(intFirst, sheet.Rows.Count).Select(Function(r) sheet.Rows(r)).First(Function(r) Equals(r.Cells(intCol).Value, value))
    End Function

    <Fact>
    Public Sub TurnoverSummary_ExportWritesTheFirstDrive()
        Dim strArea As String = NewArea("XT")
        Dim strPile As String = strArea & "-4"
        ' Driven at 09:00, so a one-day search range of 3 July 2019 must include it.
        InsertDrivenPile(strPile, New Date(2019, 7, 3, 9, 0, 0))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strArea & ".xlsx")

        Dim sheet As Worksheet
        Using frm As New frmTurnoverSummaryReport(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.chkDate.Checked = True
            frm.dtpStartDate.Value = New Date(2019, 7, 3)
            frm.dtpEndDate.Value = New Date(2019, 7, 3)
            Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnSearch))
            sheet = Export(frm, frm.UltraExplorerBar1, strFile)
        End Using

        ' Column headers sit in row 7 and group captions in row 6; data starts at row 8.
        Assert.Equal("PILE NUMBER", sheet.Rows(7).Cells(1).Value)
        Assert.Equal("FIRST PILE SECTION", sheet.Rows(6).Cells(4).Value)
        Dim row As WorksheetRow = RowOf(sheet, 8, 1, strPile)
        ' The area column holds the part of "XT…-4" before the hyphen.
        Assert.Equal(strArea, row.Cells(0).Value)
        Assert.Equal("PP" & strPile, row.Cells(4).Value)
        ' The drive was at 09:00, yet the cell is expected to hold the date alone.
        Assert.Equal(New Date(2019, 7, 3), row.Cells(5).Value)
        ' Here the driven length comes back as the stored text "21.5", not a number.
        Assert.Equal("21.5", row.Cells(7).Value)
    End Sub

    <Fact>
    Public Sub ProductionReport_ExportWritesTheDriveOfTheRangeWithItsFormulas()
        Dim strArea As String = NewArea("XR")
        Dim strPile As String = strArea & "-P-5"
        InsertDrivenPile(strPile, New Date(2018, 4, 9, 9, 0, 0))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strArea & ".xlsx")

        Dim sheet As Worksheet
        Using frm As New frmProductionReport(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.chkDate.Checked = True
            frm.dtpStartDate.Value = New Date(2018, 4, 9)
            frm.dtpEndDate.Value = New Date(2018, 4, 9)
            Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, frm.btnSearch))
            ' The Infragistics grid is reached through the DataGridView it contains, so the
            ' on-screen value is checked before the export.
            Dim view = UserActions.ViewOf(frm.dgView)
            Assert.Equal("21.5", view.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Equals(r.Cells("Number").Value, strPile)).Cells("Driven Length").FormattedValue)
            sheet = Export(frm, frm.UltraExplorerBar1, strFile)
        End Using

        Assert.Equal("PILE DRIVING - AS BUILT", sheet.Rows(6).Cells(5).Value)
        Assert.Equal("Tip Elevation", sheet.Rows(7).Cells(13).Value)
        ' The pile "XR…-P-5" is split into area, the letter "P" and the number 5. The number is
        ' written as the double 5.0.
        Dim row As WorksheetRow = RowOf(sheet, 8, 3, strPile)
        ' Driven length and platform RL are written as the doubles 21.5 and 3.2. With them, tip is
        ' 3.2 − 21.5 = −18.3 and coating bottom is −18.3 + 6 = −12.3. Both are compared to six
        ' decimal places, since the double result need not equal −18.3 exactly.
        Assert.Equal(New Object() {strArea, "P", 5.0, 21.5, 3.2}, {row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value, row.Cells(6).Value, row.Cells(12).Value})
        ' Tip Elevation is Platform RL less Driven Length; Coating Elevation - Bottom is 6 m above it.
        Assert.Equal(-18.3, CDbl(row.Cells(13).Value), 6)
        Assert.Equal(-12.3, CDbl(row.Cells(14).Value), 6)
        ' The group caption over a column is the nearest one at or left of it in row 6: a merged caption sits in its first cell.
        Dim Caption = Function(strColumn As String) As Object
                          ' Looks for the header only among the first 200 columns of row 7; a
                          ' header that isn't there makes First throw.
                          Dim c As Integer = Enumerable.Range(0, 200).First(Function(i) Equals(sheet.Rows(7).Cells(i).Value, strColumn))
                          ' TryCast gives Nothing for a non-string cell, so such cells are passed
                          ' over like empty ones while walking left.
                          Do While String.IsNullOrEmpty(TryCast(sheet.Rows(6).Cells(c).Value, String))
                              c -= 1
                          Loop
                          Return sheet.Rows(6).Cells(c).Value
                      End Function
        Assert.Equal("PILES TRIMMED", Caption("4th PlugDepthFromTOL"))
        Assert.Equal("Pile Drilled out", Caption("Drilled out Date"))
        Assert.Equal("PILE DETAILS", Caption("Driving Band"))
    End Sub

    <Fact>
    Public Sub PipeTracking_ExportWritesTheMovementsWithTheirLabels()
        Dim strPipe As String = NewArea("XP")
        Dim guidYard As Guid = Guid.NewGuid(), guidSite As Guid = Guid.NewGuid()
        ' Each store name carries the pipe number, so the expected From and To labels are unique
        ' to this run.
        For Each pair In {Tuple.Create(guidYard, "Yard "), Tuple.Create(guidSite, "Site ")}
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [StoreLocation] ([LocationID], [StoreName]) VALUES (@ID, @Name)", New SqlParameter("@ID", pair.Item1), New SqlParameter("@Name", pair.Item2 & strPipe))
        Next
        Dim strSql As String = "INSERT INTO [PipeTransaction] ([PipeTransactionID], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDate]) VALUES (NEWID(), @Pipe, @Type, @Src, @Dest, 'Good', @Date)"
        ' The missing source is an explicitly typed uniqueidentifier null. It is expected to
        ' export as an empty string.
        StandInDb.Exec(g_strConnectionString, strSql, New SqlParameter("@Pipe", strPipe), New SqlParameter("@Type", "300"), New SqlParameter("@Src", DBNull.Value) With {.SqlDbType = SqlDbType.UniqueIdentifier},
                       New SqlParameter("@Dest", guidYard), New SqlParameter("@Date", New Date(2023, 1, 10, 8, 0, 0)))
        StandInDb.Exec(g_strConnectionString, strSql, New SqlParameter("@Pipe", strPipe), New SqlParameter("@Type", "400"), New SqlParameter("@Src", guidYard),
                       New SqlParameter("@Dest", guidSite), New SqlParameter("@Date", New Date(2023, 1, 12, 8, 0, 0)))
        ' Saved as .xls; Workbook.Load reads this format as well as the .xlsx used above.
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strPipe & ".xls")

        Dim sheet As Worksheet
        Using frm As New frmPipeTrackingView(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.txtPipeNumber.Text = strPipe
            frm.btnSearch.PerformClick()
            ' Lets the search finish filling the grid before the export item is clicked.
            Application.DoEvents()
            sheet = Export(frm, frm.UltraExplorerBar1, strFile)
        End Using

        Assert.Equal(New Object() {"Trans Date", "Trans Type", "From Location", "To Location"}, Enumerable.Range(0, 4).Select(Function(c) sheet.Rows(0).Cells(c).Value))
        ' Rows follow date order: the 10 January movement with type "300" is labelled "Transfered
        ' In", and the store ID is replaced by the store's name.
        Assert.Equal(New Object() {New Date(2023, 1, 10, 8, 0, 0), "Transfered In", "", "Yard " & strPipe}, Enumerable.Range(0, 4).Select(Function(c) sheet.Rows(1).Cells(c).Value))
        ' The date cell of the second movement is not checked; type "400" reads "Transfered Out",
        ' from the yard to the site.
        Assert.Equal(New Object() {"Transfered Out", "Yard " & strPipe, "Site " & strPipe}, Enumerable.Range(1, 3).Select(Function(c) sheet.Rows(2).Cells(c).Value))
    End Sub

End Class

' The daily piling-issue report: a driven pile of a fresh area found by the form's search (its worker derives
' the check columns), the grid exported through the Export Excel item and the workbook read back.
' Needs a display (xvfb-run) and the test database.
Imports Infragistics.Documents.Excel

<Collection("StandInDb")>
Public Class PilingIssueExportTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub PilingIssue_ExportWritesTheDerivedTipElevation()
        Dim strArea As String = ExportTests.NewArea("XI")
        Dim strPile As String = strArea & "-2"
        ExportTests.InsertDrivenPile(strPile, New Date(2018, 3, 6, 10, 0, 0))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strArea & ".xlsx")

        Dim sheet As Worksheet
        Using frm As New frmDailyPilingIssue(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.cboPileArea.SelectedValue = strArea
            frm.dtpStartDate.Value = New Date(2018, 3, 6)
            frm.dtpEndDate.Value = New Date(2018, 3, 6)
            Using ctx As New PostsTo(frm)
                frm.btnSearch.PerformClick()
            End Using
            sheet = ExportTests.Export(frm, frm.UltraExplorerBar1, strFile)
        End Using

        ' Platform RL 3.2 less Driven Length 21.5 gives the tip.
        Assert.Equal(New Object() {"Pile Number", "Final Set", "Tip Elevation"}, {0, 2, 5}.Select(Function(c) sheet.Rows(0).Cells(c).Value))
        Assert.Equal(New Object() {strPile, "15", "-18.300"}, {0, 2, 5}.Select(Function(c) sheet.Rows(1).Cells(c).Value))
    End Sub

End Class

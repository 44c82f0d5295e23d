' The list forms that export their grid as it stands (UltraGridExcelExporter): a pipe put into the database,
' found with frmPipeView's search, exported through its explorer-bar item, and the workbook read back.
' Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel

<Collection("StandInDb")>
Public Class GridExportTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub PipeView_ExportWritesTheSearchedPipe()
        Dim strPipe As String = "GX" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper()
        Dim dteCreated As New Date(2022, 5, 6, 10, 30, 0)
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [Pipe] ([PipeID], [PipeNumber], [ConnoteNo], [HeatNo], [PipeDiameter], [Length], [DrivingBands], [CreatedDate]) " &
                       "VALUES (NEWID(), @Pipe, 'CN-77', 'H-5', '610', '12.5', 1, @Date)", New SqlParameter("@Pipe", strPipe), New SqlParameter("@Date", dteCreated))
        Dim strFile As String = Path.Combine(Path.GetTempPath(), strPipe & ".xls")

        Dim sheet As Worksheet
        Using frm As New frmPipeView(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.txtPipeNumber.Text = strPipe
            frm.btnSearch.PerformClick()
            sheet = ExportTests.Export(frm, frm.UltraExplorerBar1, strFile, "Export Pipe")
        End Using

        Assert.Equal(New Object() {"PipeNumber", "ConnoteNo", "HeatNo", "CoilNo", "PipeDiameter", "WallThickness", "Length"}, Enumerable.Range(0, 7).Select(Function(c) sheet.Rows(0).Cells(c).Value))
        Assert.Equal(New Object() {strPipe, "CN-77", "H-5", Nothing, "610", Nothing, "12.5"}, Enumerable.Range(0, 7).Select(Function(c) sheet.Rows(1).Cells(c).Value))
        Assert.Equal(True, sheet.Rows(1).Cells(9).Value)
        Assert.Equal(dteCreated, sheet.Rows(1).Cells(12).Value)
        Assert.Null(sheet.Rows(2).Cells(0).Value)
    End Sub

End Class

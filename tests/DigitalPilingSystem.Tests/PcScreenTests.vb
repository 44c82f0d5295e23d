' PC screens reached from the main menu, against the SQL Server stand-in.
<Collection("StandInDb")>
Public Class PcScreenTests

    ''' <summary>
    ''' The fixture is asked for only so it exists before these tests run.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub Pipe_AddedThenEdited()
        Dim strPipe As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Using frm As New frmPipeAddEdit(Nothing)
            frm.Show()
            frm.txtPipeNo.Text = strPipe : frm.txtDiameter.Text = "610" : frm.txtWallThickness.Text = "12.7"
            frm.txtLength.Text = "12" : frm.txtCoatingLength.Text = "10"
            ' The same result, 1, is expected from ClickClosingBoxes on Save both here and for the
            ' refused save in the next test.
            Assert.Equal(1, StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save")))
        End Using
        Dim dtPipe As DataTable = clsDBPipe.GetDataTable(New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@PipeNumber", strPipe)})
        Assert.Equal("610", dtPipe.Rows(0)("PipeDiameter").ToString)
        ' Reopening with the stored PipeID loads the pipe, which the wall thickness check below
        ' confirms.
        Using frm As New frmPipeAddEdit(CType(dtPipe.Rows(0)("PipeID"), Guid))
            frm.Show()
            Assert.Equal("12.7", frm.txtWallThickness.Text)
            frm.txtLength.Text = "13.5"
            StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save"))
        End Using
        Assert.Equal("13.5", clsDBPipe.GetDataTable(CType(dtPipe.Rows(0)("PipeID"), Guid)).Rows(0)("Length").ToString)
    End Sub

    <Fact>
    Public Sub Pipe_EmptyRequiredFieldRefused()
        Dim strPipe As String = "E" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Using frm As New frmPipeAddEdit(Nothing)
            frm.Show()
            ' Wall thickness, length and coating length are left empty, so Save has to refuse.
            frm.txtPipeNo.Text = strPipe : frm.txtDiameter.Text = "610"
            Assert.Equal(1, StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, "Save")))
        End Using
        ' A refused save writes no row for the pipe number.
        Assert.Equal(0, clsDBPipe.GetDataTable(New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@PipeNumber", strPipe)}).Rows.Count)
    End Sub

End Class

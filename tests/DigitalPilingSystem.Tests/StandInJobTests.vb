' Jobs of the program that go through the stand-ins of outside code.
<Collection("StandInDb")>
Public Class StandInJobTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub SyncMobileDevice_ReportsNoDevice()
        Using frm As New frmSyncDataMobileDevice(Nothing)
            frm.Show()
            Dim btnSync As Button = StandInDb.BarButton(frm.UltraExplorerBar1, "Sync")
            Assert.Equal(1, StandInDb.ClickClosingBoxes(frm, btnSync))
            Assert.False(frm.progressBar.Visible)
            Assert.DoesNotContain("Synchronizing", frm.lblStatus.Text)
        End Using
    End Sub

End Class

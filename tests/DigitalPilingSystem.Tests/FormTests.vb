' Forms of the program opened as the user sees them (needs a display: run under xvfb-run).
Public Class FormTests

    <Fact>
    Public Sub AboutBox_OpensWithItsResources()
        Using frm As New frmAboutBox()
            frm.Show()
            Application.DoEvents()
            Assert.NotNull(frm.LogoPictureBox.Image)
            Assert.True(frm.Visible)
        End Using
    End Sub

End Class

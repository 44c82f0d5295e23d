' Tablet screens reached from the steel-supply and driving menus, run as a tablet user reaches them.
<Collection("StandInDb")>
Public Class TabletSupplyTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub Section_EditedFromSectionViewKeepsItsLength()
        Dim strPile As String = "T-" & Guid.NewGuid.ToString("N").Substring(0, 6), chn As TabletTests.Chain
        Dim guidID As Guid = clsDBPileInstallationRecord.InsertPreData(New Guid(g_strCurrentLocationID), "", strPile, True, Now, "")
        clsDBPileInstallationRecord.Update(guidID, New SqlClient.SqlParameter("@SectionNo", "1"), New SqlClient.SqlParameter("@PitchedLength", "6.000"), New SqlClient.SqlParameter("@SectionCastDate", Today.AddDays(-3)),
                                           New SqlClient.SqlParameter("@SectionNo2", "2"), New SqlClient.SqlParameter("@PitchedLength2", "5.500"), New SqlClient.SqlParameter("@SectionCastDate2", Today.AddDays(-2)))
        Using frm As New frmTabletSectionView(guidID, strPile, "26", "3.0")
            frm.Show()
            UserActions.ClickCell(frm.dgSection, "Section No", "2")
            ' Only the section number is changed; the length shown is saved back as it was.
            chn = New TabletTests.Chain().On(Of frmTabletSectionAdd)(Sub(f)
                                                                          f.txtSectionNo.Text = "2A"
                                                                          f.btnAdd.PerformClick()
                                                                      End Sub).Run(frm.btnEdit)
        End Using
        Dim strSaved As Object = StandInDb.Scalar("SELECT SectionNo2 + '|' + PitchedLength2 FROM PileInstallationRecord WHERE PipeRecordID = @id", New SqlClient.SqlParameter("@id", guidID))
        Assert.True("2A|5.500".Equals(strSaved), strSaved & " " & String.Join(" | ", chn.Messages))
    End Sub

End Class

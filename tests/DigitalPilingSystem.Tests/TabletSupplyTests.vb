' Tablet screens reached from the steel-supply and driving menus, run as a tablet user reaches them.
<Collection("StandInDb")>
Public Class TabletSupplyTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub Section_EditedFromSectionViewKeepsItsLength()
        Dim strPile As String = TabletTests.NewPile(), chn As TabletTests.Chain
        ' InsertPreData returns the new record's ID, which Update and the final query use.
        Dim guidID As Guid = clsDBPileInstallationRecord.InsertPreData(New Guid(g_strCurrentLocationID), "", strPile, True, Now, "")
        ' Two sections are written: "1" with 6.000 and "2" with 5.500.
        clsDBPileInstallationRecord.Update(guidID, New SqlClient.SqlParameter("@SectionNo", "1"), New SqlClient.SqlParameter("@PitchedLength", "6.000"), New SqlClient.SqlParameter("@SectionCastDate", Today.AddDays(-3)),
                                           New SqlClient.SqlParameter("@SectionNo2", "2"), New SqlClient.SqlParameter("@PitchedLength2", "5.500"), New SqlClient.SqlParameter("@SectionCastDate2", Today.AddDays(-2)))
        Using frm As New frmTabletSectionView(guidID, strPile, "26", "3.0")
            frm.Show()
            ' Section 2's row is selected, so Edit opens that section.
            UserActions.ClickCell(frm.dgSection, "Section No", "2")
            ' Only the section number is changed; the length shown is saved back as it was.
            chn = New TabletTests.Chain().On(Of frmTabletSectionAdd)(Sub(f)
                                                                          f.txtSectionNo.Text = "2A"
                                                                          f.btnAdd.PerformClick()
                                                                      End Sub).Run(frm.btnEdit)
        End Using
        ' Both columns are joined into one value, so one comparison checks the number and the
        ' length; "2A|5.500" is expected.
        Dim strSaved As Object = StandInDb.Scalar("SELECT SectionNo2 + '|' + PitchedLength2 FROM PileInstallationRecord WHERE PipeRecordID = @id", New SqlClient.SqlParameter("@id", guidID))
        Assert.True("2A|5.500".Equals(strSaved), strSaved & " " & String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub TransferIn_RemoveInSortedGridTakesOffTheChosenPipe()
        ' A random number from 1000 to 9999 (the upper bound of Next is excluded) keeps these pipe
        ' numbers apart from those of other runs.
        Dim strNo As String = New Random().Next(1000, 10000).ToString, chn As New TabletTests.Chain()
        Using frm As New frmTabletTransferIn("Transfer In")
            frm.Show()
            frm.cboConnoteNo.SelectedIndex = 1
            ' Two pipes taken in as good; the newest is listed first.
            For Each strPipe As String In {"AAA" & strNo, "ZZZ" & strNo}
                frm.txtPipeNo.Text = strPipe
                ' The same chain is reused; On registers the decision step again each time,
                ' because a step is removed once it has run.
                chn.On(Of frmTabletTransferDecision)(Sub(f) f.btnGood.PerformClick()).Run(frm.btnSave)
            Next
            ' The grid is sorted by pipe, then the first pipe is picked and removed.
            Dim colItem As DataGridViewColumn = frm.dgTransaction.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Item")
            ' After sorting, row order no longer follows the order rows were added, so the row is
            ' found by its value and not by its index.
            frm.dgTransaction.Sort(colItem, System.ComponentModel.ListSortDirection.Ascending)
            frm.dgTransaction.CurrentCell = frm.dgTransaction.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(colItem.Index).Value) = "AAA" & strNo).Cells(colItem.Index)
            ' Lets the selection change be handled before Remove reads it.
            Application.DoEvents()
            chn.Run(StandInDb.BarButton(frm, "Remove"))
            ' The pipes still listed; only "ZZZ" with the number may remain.
            Dim lstShown As List(Of String) = frm.dgTransaction.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(colItem.Index).Value)).ToList()
            Assert.True(lstShown.SequenceEqual({"ZZZ" & strNo}), String.Join(", ", lstShown) & " " & String.Join(" | ", chn.Messages))
        End Using
    End Sub

End Class

' Jobs of PC menu screens that failed until mended: a user added from the user list, pile tests removed
' from the pile-testing list. Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient

<Collection("StandInDb")>
Public Class PcScreenJobTests

    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub User_AddedFromTheView_IsListedWithItsPosition()
        Dim strUser As String = "U" & Guid.NewGuid.ToString("N").Substring(0, 8)
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [StoreLocation] ([LocationID], [StoreName]) VALUES (NEWID(), @Name)", New SqlParameter("@Name", "Store " & strUser))
        Dim strPosition As String = ""
        Using frm As New frmUserView(Nothing)
            frm.Show()
            Application.DoEvents()
            Using PcJobTests.OnDialog(Of frmUserAddEdit)(Sub(dlg)
                                                              dlg.txtUserName.Text = strUser : dlg.txtPassword.Text = "pw"
                                                              dlg.txtFirstName.Text = "F" & strUser : dlg.txtLastName.Text = "Tester"
                                                              dlg.cboPosition.SelectedIndex = 1 : strPosition = dlg.cboPosition.Text
                                                              dlg.chkIsActive.Checked = True
                                                              StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                              dlg.Close()
                                                          End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Add").PerformClick()
            End Using
            frm.txtFirstName.Text = "F" & strUser
            frm.chkIsActive.Checked = True
            frm.btnSearch.PerformClick()
            Dim lstShown As List(Of String) = PcJobTests.GridTexts(frm.gridView)
            Assert.Contains(strUser, lstShown)
            Assert.Contains(strPosition, lstShown)
        End Using
    End Sub

    <Fact>
    Public Sub PileTesting_RemovedTestsLeaveTheList()
        Dim strArea As String = "RT" & Guid.NewGuid.ToString("N").Substring(0, 4).ToUpper()
        For i As Integer = 1 To 2
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PileDiameter], [CreatedDate]) VALUES (NEWID(), @Pile, '610', GETDATE())",
                           New SqlParameter("@Pile", strArea & "-" & i))
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileTesting] ([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [IsActive]) VALUES (NEWID(), @Pile, 2, 'PDA', GETDATE(), 1)",
                           New SqlParameter("@Pile", strArea & "-" & i))
        Next
        Using frm As New frmPileTestingSearch(Nothing)
            frm.Show()
            Application.DoEvents()
            frm.cboPileArea.SelectedIndex = Enumerable.Range(0, frm.cboPileArea.Items.Count).First(Function(i) frm.cboPileArea.GetItemText(frm.cboPileArea.Items(i)) = strArea)
            frm.btnSearch.PerformClick()
            Dim view As DataGridView = UserActions.ViewOf(frm.gridView)
            Assert.Equal(2, view.Rows.Count)
            ' Each removal is confirmed; an error box would be answered too and leave its row shown.
            Using UserActions.AnswerDialogs(Nothing)
                For i As Integer = 1 To 2
                    UserActions.ClickCell(frm.gridView, "Pile Number", strArea & "-" & i)
                    StandInDb.BarButton(frm.UltraExplorerBar1, "Remove").PerformClick()
                    Application.DoEvents()
                Next
            End Using
            Assert.Equal(0, view.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible))
        End Using
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [PileTesting] WHERE [PileNumber] LIKE @Area AND [IsActive] = 1", New SqlParameter("@Area", strArea & "-%"))))
    End Sub

End Class

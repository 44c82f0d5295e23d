' Jobs of PC menu screens: two users added in one dialog from the user list, the seeded
' administrator and location edited, the head-office password saved in the general settings, a row deleted from the
' manufactory record book, pile tests removed from the pile-testing list, a welder renamed on a second welder list
' after the first renamed it. Needs a display (xvfb-run) and the test database.
Imports System.Data.SqlClient

''' <summary>
''' The class joins the same xUnit collection, so it never runs alongside the other database tests.
''' </summary>
<Collection("StandInDb")>
Public Class PcScreenJobTests

    ''' <summary>
    ''' The fixture parameter only makes xUnit build the shared fixture first.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    <Fact>
    Public Sub User_TwoAddedInOneDialog_AreListedWithTheirPosition()
        ' "U" plus eight hex digits of a new GUID keeps the names unique; the two users get "a"
        ' and "b" appended.
        Dim strUser As String = "U" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' strPosition is set inside the dialog handler and read after it returns, so it has to be
        ' declared out here.
        Dim strPosition As String = ""
        Using frm As New frmUserView(Nothing)
            frm.Show()
            Application.DoEvents()
            ' The dialog is cleared after each insert; the second user is typed into it.
            Using PcJobTests.OnDialog(Of frmUserAddEdit)(Sub(dlg)
                                                              For Each strName As String In {strUser & "a", strUser & "b"}
                                                                  dlg.txtUserName.Text = strName : dlg.txtPassword.Text = "pw"
                                                                  dlg.txtFirstName.Text = "F" & strUser : dlg.txtLastName.Text = "Tester"
                                                                  ' The text of position index 1 is captured because
                                                                  ' the grid shows the position's name, not its index.
                                                                  dlg.cboPosition.SelectedIndex = 1 : strPosition = dlg.cboPosition.Text
                                                                  dlg.chkIsActive.Checked = True
                                                                  StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                              Next
                                                              ' The dialog stays open across both saves and is
                                                              ' closed only after the second.
                                                              dlg.Close()
                                                          End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Add").PerformClick()
            End Using
            ' The first name and active flag set in the dialog are used as the search filter, so
            ' both new users are found.
            frm.txtFirstName.Text = "F" & strUser
            frm.chkIsActive.Checked = True
            frm.btnSearch.PerformClick()
            Dim lstShown As List(Of String) = PcJobTests.GridTexts(frm.gridView)
            ' Grid texts are narrowed to the two user names and sorted, because the grid's order
            ' is not fixed.
            Assert.Equal({strUser & "a", strUser & "b"}, lstShown.Where(Function(t) t.StartsWith(strUser)).OrderBy(Function(t) t))
            Assert.Contains(strPosition, lstShown)
        End Using
    End Sub

    <Fact>
    Public Sub ManufactoryRecordBook_DeletedRowLeavesTheGrid()
        ' "MR" plus eight hex digits makes connote numbers that no other run has used.
        Dim strConnote As String = "MR" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Using frm As New frmManufactoryRecordBook(Nothing)
            frm.Show()
            Application.DoEvents()
            For Each strName As String In {strConnote & "a", strConnote & "b"}
                ' Each New Row adds a row whose ConnoteNo cell is blank; clicking the blank cell
                ' selects it for typing.
                StandInDb.BarButton(frm.UltraExplorerBar1, "New Row").PerformClick()
                UserActions.ClickCell(frm.gridView, "ConnoteNo", "")
                UserActions.TypeIntoActiveCell(frm.gridView, strName)
            Next
            ' Row "a" is selected before the delete, so only "b" should be left.
            UserActions.ClickCell(frm.gridView, "ConnoteNo", strConnote & "a")
            ' The delete's confirmation is answered inside this Using.
            Using UserActions.AnswerDialogs(Nothing)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Delete Row").PerformClick()
                ' DoEvents lets the delete finish before the grid is read.
                Application.DoEvents()
            End Using
            ' Only this run's connote numbers are checked, so rows from other tests do not matter.
            Assert.Equal({strConnote & "b"}, PcJobTests.GridTexts(frm.gridView).Where(Function(t) t.StartsWith(strConnote)))
        End Using
        ' Only "b" may still match the prefix in the table, not just in the grid.
        Assert.Equal(strConnote & "b", StandInDb.Scalar("SELECT [ConnoteNo] FROM [mManufactoryRecord] WHERE [ConnoteNo] LIKE @No", New SqlParameter("@No", strConnote & "%")))
    End Sub

    <Fact>
    Public Sub User_SeededAdminEditedAndSaved()
        Using frm As New frmUserView(Nothing)
            frm.Show()
            ' The active filter is ticked before Search, so the seeded admin is among the rows.
            frm.chkIsActive.Checked = True
            frm.btnSearch.PerformClick()
            UserActions.ClickCell(frm.gridView, "UserName", "admin")
            Using PcJobTests.OnDialog(Of frmUserAddEdit)(Sub(dlg)
                                                              ' The admin is saved without any change, which
                                                              ' checks that the existing seeded row passes the
                                                              ' dialog's checks.
                                                              StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                              dlg.Close()
                                                          End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Edit").PerformClick()
            End Using
        End Using
        ' IsType(Of Date) fails on DBNull, so the save must have written ModifiedDate.
        Assert.IsType(Of Date)(StandInDb.Scalar("SELECT [ModifiedDate] FROM [Users] WHERE [UserName] = 'admin'"))
    End Sub

    <Fact>
    Public Sub Location_SeededHeadOfficeEditedAndSaved()
        ' Four hex digits make the address new for each run, so finding it in the grid shows that
        ' this edit was saved.
        Dim strAddress As String = Guid.NewGuid.ToString("N").Substring(0, 4) & " Quay St"
        Using frm As New frmLocationView(Nothing)
            frm.Show()
            frm.btnSearch.PerformClick()
            UserActions.ClickCell(frm.gridLocation, "StoreName", "Head Office")
            Using PcJobTests.OnDialog(Of frmLocationAddEdit)(Sub(dlg)
                                                                  dlg.txtAddress.Text = strAddress
                                                                  StandInDb.ClickClosingBoxes(dlg, StandInDb.BarButton(dlg.UltraExplorerBar1, "Save"))
                                                                  dlg.Close()
                                                              End Sub)
                StandInDb.BarButton(frm.UltraExplorerBar1, "Edit").PerformClick()
            End Using
            Assert.Contains(strAddress, PcJobTests.GridTexts(frm.gridLocation))
        End Using
    End Sub

    <Fact>
    Public Sub GeneralSetting_HQPasswordWithASemicolonSavedAndShownWholeAgain()
        ' The HQ connection string is kept so Finally can write it back.
        Dim strHQ As String = g_DPSConfiguration.HQSQLConnection
        Try
            Using frm As New frmGeneralSetting(Nothing)
                frm.Show()
                ' A semicolon separates the key/value pairs of a SQL Server connection string, so
                ' a password holding one has to survive being saved into HQSQLConnection and read
                ' back whole.
                frm.txtPassword.Text = "Drive;2024"
                Assert.Equal({"Saved successfully!"}, New TabletTests.Chain().Run(StandInDb.BarButton(frm.UltraExplorerBar1, "Save")).Messages)
            End Using
            ' The configuration is reloaded before the second form opens, so what that form shows
            ' comes from the saved row.
            LoadConfiguration()
            Using frm As New frmGeneralSetting(Nothing)
                frm.Show()
                Assert.Equal({"sa", "Drive;2024"}, {frm.txtUsername.Text, frm.txtPassword.Text})
            End Using
        Finally
            ' The UPDATE has no WHERE, so every zConfiguration row gets the saved HQ string back.
            StandInDb.Exec(g_strConnectionString, "UPDATE [zConfiguration] SET [HQSQLConnection] = @HQ", New SqlParameter("@HQ", strHQ))
            ' Reloading again keeps g_DPSConfiguration in step with the restored row for later
            ' tests.
            LoadConfiguration()
        End Try
    End Sub

    <Fact>
    Public Sub PileTesting_RemovedTestsLeaveTheList()
        ' An area of "RT" plus four upper-case hex digits has only this test's two piles in it.
        Dim strArea As String = "RT" & Guid.NewGuid.ToString("N").Substring(0, 4).ToUpper()
        For i As Integer = 1 To 2
            ' Schedule rows and PDA test rows (type 2) are inserted directly; the tests are
            ' active, so both are listed.
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileSchedule] ([PileID], [PileNumber], [PileDiameter], [CreatedDate]) VALUES (NEWID(), @Pile, '610', GETDATE())",
                           New SqlParameter("@Pile", strArea & "-" & i))
            StandInDb.Exec(g_strConnectionString, "INSERT INTO [PileTesting] ([PileTestingID], [PileNumber], [PileTestingType], [PileTestingTypeName], [CreatedDate], [IsActive]) VALUES (NEWID(), @Pile, 2, 'PDA', GETDATE(), 1)",
                           New SqlParameter("@Pile", strArea & "-" & i))
        Next
        Using frm As New frmPileTestingSearch(Nothing)
            frm.Show()
            Application.DoEvents()
            ' The area is chosen by its displayed text; First throws if the combo box does not
            ' list the new area.
            frm.cboPileArea.SelectedIndex = Enumerable.Range(0, frm.cboPileArea.Items.Count).First(Function(i) frm.cboPileArea.GetItemText(frm.cboPileArea.Items(i)) = strArea)
            frm.btnSearch.PerformClick()
            Dim view As DataGridView = UserActions.ViewOf(frm.gridView)
            ' The search must find exactly the two inserted tests before any are removed.
            Assert.Equal(2, view.Rows.Count)
            ' Each removal is confirmed; an error box would be answered too and leave its row shown.
            Using UserActions.AnswerDialogs(Nothing)
                For i As Integer = 1 To 2
                    ' This grid's column is "Pile Number", with a space, unlike the other grids'
                    ' PileNumber.
                    UserActions.ClickCell(frm.gridView, "Pile Number", strArea & "-" & i)
                    StandInDb.BarButton(frm.UltraExplorerBar1, "Remove").PerformClick()
                    ' DoEvents lets each removal finish before the next row is clicked.
                    Application.DoEvents()
                Next
            End Using
            ' Rows may stay in the grid but hidden, so only visible rows are counted.
            Assert.Equal(0, view.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible))
        End Using
        ' Neither test is still active in the table.
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [PileTesting] WHERE [PileNumber] LIKE @Area AND [IsActive] = 1", New SqlParameter("@Area", strArea & "-%"))))
    End Sub

    <Fact>
    Public Sub WelderList_RenameRefusedOnASecondList_ShowsTheErrorAndLaterEditsSave()
        ' "W" plus eight hex digits makes welder names unique to this run.
        Dim strName As String = "W" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim chain As TabletTests.Chain
        ' Two lists are open at once, as on two PCs.
        Using frmFirst As New frmWelderListSearch(Nothing), frmSecond As New frmWelderListSearch(Nothing)
            frmFirst.Show()
            Application.DoEvents()
            ' Both welders are added on the first list before the second is shown, so the second
            ' loads them.
            For Each strNew As String In {strName & "a", strName & "b"}
                StandInDb.BarButton(frmFirst.UltraExplorerBar1, "New Row").PerformClick()
                UserActions.ClickCell(frmFirst.gridView, "WelderName", "")
                UserActions.TypeIntoActiveCell(frmFirst.gridView, strNew)
            Next
            ' The list is open on a second PC too; the first renames a welder the second still shows.
            frmSecond.Show()
            Application.DoEvents()
            ' The first list renames "a" to "a1", so the second list now shows a name that is no
            ' longer stored.
            UserActions.ClickCell(frmFirst.gridView, "WelderName", strName & "a")
            UserActions.TypeIntoActiveCell(frmFirst.gridView, strName & "a1")
            ' Run collects the messages shown while the second list tries both renames.
            chain = New TabletTests.Chain().Run(Sub()
                                                    UserActions.ClickCell(frmSecond.gridView, "WelderName", strName & "a")
                                                    ' This rename targets the "a" that the first list
                                                    ' already renamed.
                                                    UserActions.TypeIntoActiveCell(frmSecond.gridView, strName & "a2")
                                                    UserActions.ClickCell(frmSecond.gridView, "WelderName", strName & "b")
                                                    ' The second rename on the same list comes after the
                                                    ' refusal, so it shows that the list still saves
                                                    ' edits.
                                                    UserActions.TypeIntoActiveCell(frmSecond.gridView, strName & "b2")
                                                End Sub)
        End Using
        ' The refused rename is told once; the next rename on that list is saved.
        Assert.Equal(1, chain.Messages.Count)
        Dim lstStored As New List(Of String)
        For Each strNew As String In {"a1", "a2", "b", "b2"}
            ' Each candidate name is checked in mWelder, and only the names found are kept.
            If CInt(StandInDb.Scalar("SELECT COUNT(*) FROM [mWelder] WHERE [WelderName] = @Name", New SqlParameter("@Name", strName & strNew))) > 0 Then lstStored.Add(strNew)
        Next
        ' "a2" was refused, and "b" is absent because it became "b2".
        Assert.Equal({"a1", "b2"}, lstStored)
    End Sub

End Class

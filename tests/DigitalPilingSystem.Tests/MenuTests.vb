' The main menus: the PC explorer bar shows what zMenuPCConfig marks active for the configured menu and opens
' the screen of a clicked item inside itself; the tablet menu enables the section buttons of the user's roles.
<Collection("StandInDb")>
Public Class MenuTests

    ''' <summary>
    ''' Takes the shared StandInDb fixture only so xUnit gives this class the collection's database;
    ''' the constructor keeps nothing from it.
    ''' </summary>
    Public Sub New(ByVal db As StandInDb)
    End Sub

    ' Whether the user sees the item's button on the menu's bar.
    Private Shared Function Shown(ByVal frm As frmMenuMain, ByVal strItem As String) As Boolean
        ' A missing button and a hidden one both count as not shown, so an item the menu never
        ' builds fails the same way as one it hides.
        Dim btn As Button = StandInDb.BarButton(frm.UltraExplorerBar1, strItem)
        Return btn IsNot Nothing AndAlso btn.Visible
    End Function

    <Fact>
    Public Sub PcMenu_ShowsTheGroupsAndItemsActiveInItsMenuConfig()
        ' The configured menu ID is global state that the other tests read, so it is saved here
        ' and put back in the Finally block.
        Dim intKeep As Integer = g_DPSConfiguration.MenuConfigID
        ' The Weld Batch List item is turned off in menu 1 before any form is built, so the menu
        ' reads the change when it loads; the Finally block turns it back on.
        StandInDb.Exec(g_strConnectionString, "UPDATE [zMenuPCConfig] SET [IsActive] = 0 WHERE [MenuConfigID] = 1 AND [MenuName] = 'mWeldBatchList'")
        Try
            g_DPSConfiguration.MenuConfigID = 1
            Using frm As New frmMenuMain()
                frm.Show()
                ' Pending window messages are handled here so the shown form finishes loading
                ' before its buttons are read.
                Application.DoEvents()
                Assert.True(Shown(frm, "From Mobile Device"))
                Assert.True(Shown(frm, "Manufactory"))
                Assert.True(Shown(frm, "Welder List"))
                Assert.False(Shown(frm, "Weld Batch List"))
                Assert.True(Shown(frm, "Pipe Tracking"))
            End Using
            ' Menu 2 turns off the item From Mobile Device, the groups Pipe Management and Tracking and the weld lists.
            g_DPSConfiguration.MenuConfigID = 2
            Using frm As New frmMenuMain()
                frm.Show()
                Application.DoEvents()
                Assert.False(Shown(frm, "From Mobile Device"))
                Assert.True(Shown(frm, "To Headquarters"))
                Assert.False(Shown(frm, "Manufactory"))
                Assert.False(Shown(frm, "Welder List"))
                Assert.False(Shown(frm, "Pipe Tracking"))
                Assert.True(Shown(frm, "User"))
                Assert.True(Shown(frm, "General Setting"))
            End Using
        Finally
            ' Restoring the ID and the row even when an assert fails keeps menu 1 whole for later
            ' tests.
            g_DPSConfiguration.MenuConfigID = intKeep
            StandInDb.Exec(g_strConnectionString, "UPDATE [zMenuPCConfig] SET [IsActive] = 1 WHERE [MenuConfigID] = 1 AND [MenuName] = 'mWeldBatchList'")
        End Try
    End Sub

    <Fact>
    Public Sub PcMenu_ClickedItemOpensItsScreenInPlaceOfThePrevious()
        Using frm As New frmMenuMain()
            frm.Show()
            Application.DoEvents()
            StandInDb.BarButton(frm.UltraExplorerBar1, "Welder List").PerformClick()
            Application.DoEvents()
            ' Single also checks that exactly one Welder List screen is hosted in panMain.
            Dim frmWelders As Form = frm.panMain.Controls.OfType(Of frmWelderListSearch)().Single()
            Assert.True(frmWelders.Visible)
            StandInDb.BarButton(frm.UltraExplorerBar1, "User").PerformClick()
            Application.DoEvents()
            ' The earlier screen is disposed, not merely hidden, when another item is opened.
            Assert.True(frmWelders.IsDisposed)
            Assert.True(frm.panMain.Controls.OfType(Of frmUserView)().Single().Visible)
            ' Screens the first commit gives no menu key: Other Management and Tracking hold them.
            For Each pair In {Tuple.Create("Mode of Failure", GetType(frmModeOfFailureView)), Tuple.Create("Incorrect Transfer", GetType(frmIncorrectTransfer)), Tuple.Create("Discrepancy Report", GetType(frmDiscrypancyReport))}
                ' For each pair, the click must return zero from ClickClosingBoxes, and the one
                ' undisposed form left in panMain must be of the paired type.
                Assert.Equal(0, StandInDb.ClickClosingBoxes(frm, StandInDb.BarButton(frm.UltraExplorerBar1, pair.Item1)))
                Assert.IsType(pair.Item2, frm.panMain.Controls.OfType(Of Form)().Single(Function(f) Not f.IsDisposed))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TabletMenu_EnablesTheButtonsOfTheUsersRoles()
        ' A user holding only the CutOff role.
        Dim guidUser As Guid = Guid.NewGuid()
        ' The fresh user gets a single privilege row, with the role ID that the comment above
        ' calls CutOff.
        StandInDb.Exec(g_strConnectionString, "INSERT INTO [UserPrivilages] ([UserPrivilagesID], [UserID], [RoleID], [CreateDate]) VALUES (NEWID(), @User, '1439B858-24FC-46E0-97C9-416141D6E5F3', GETDATE())",
                       New SqlClient.SqlParameter("@User", guidUser))
        ' The logon ID is global, so it is saved and restored in Finally.
        Dim guidKeep As Guid = g_guidUserLogonID
        Try
            ' The same checks run for the new user and for a fixed logon ID. The section buttons
            ' are expected enabled only for the fixed ID, while CutOff is enabled for both.
            For Each guidLogon In {guidUser, New Guid("0B9E6C5A-4D3F-4A21-8E7B-1F2C3D4E5F60")}
                g_guidUserLogonID = guidLogon
                Using frm As New frmTabletMenuMain()
                    frm.Show()
                    Application.DoEvents()
                    Dim blnAdmin As Boolean = guidLogon <> guidUser
                    Assert.True(frm.btnCutOff.Enabled)
                    ' With only its one role, the new user must find all six of these buttons
                    ' disabled.
                    For Each btn In {frm.btnSteelPipeSupply, frm.btnPreDrill, frm.btnPileDriving, frm.btnPileExtension, frm.btnCoatingRepair, frm.btnPileTesting}
                        Assert.Equal(blnAdmin, btn.Enabled)
                    Next
                End Using
            Next
        Finally
            g_guidUserLogonID = guidKeep
        End Try
    End Sub

End Class

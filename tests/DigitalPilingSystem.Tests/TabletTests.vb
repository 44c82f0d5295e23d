' Tablet screens of the piling jobs, driven through their modal chains against the SQL Server stand-in.
<Collection("StandInDb")>
Public Class TabletTests

    Public Sub New(ByVal db As StandInDb)
        ' Names are set only when empty, so names left by an earlier login stay as they are.
        If g_strLogonFullName = "" Then g_strLogonFullName = "Tablet Tester" : g_strLogonShortName = "Tester"
    End Sub

    ' Runs the first form of each given type once it is shown modally; message boxes are answered
    ' Yes (or OK) and their texts kept; anything left open after 30 s is closed so no test blocks.
    Friend Class Chain
        ''' <summary>
        ''' The texts of the boxes answered, then any "left open:" notes, in the order they
        ''' happened.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' One step per form type: a later On for the same type replaces the earlier step, and a
        ''' step is removed once it has run, so a second form of that type waits for the timeout
        ''' unless a step is registered again.
        ''' </summary>
        Private ReadOnly m_dicSteps As New Dictionary(Of Type, Action(Of Form))
        ''' <summary>
        ''' Forms already handled, so a form still open on later ticks is not handled twice.
        ''' </summary>
        Private ReadOnly m_setSeen As New HashSet(Of Form)
        ''' <summary>
        ''' A WinForms timer ticks on the UI thread through whatever message loop is running,
        ''' including the loop of a modal dialog opened inside Run.
        ''' </summary>
        Private WithEvents m_tmr As New Windows.Forms.Timer With {.Interval = 50}
        ''' <summary>
        ''' Past this time every visible modal form is closed.
        ''' </summary>
        Private m_datEnd As Date

        ''' <summary>
        ''' Stores a step cast to the form's type and returns the same chain, so calls can be strung
        ''' together.
        ''' </summary>
        Public Function [On](Of T As Form)(ByVal act As Action(Of T)) As Chain
            m_dicSteps(GetType(T)) = Sub(f) act(CType(f, T))
            Return Me
        End Function

        ' Clicks a button, or any other control (such as a text box that opens a picker), and runs the chain.
        Public Function Run(ByVal ctl As Control) As Chain
            ' A Button is clicked with PerformClick; any other control gets its protected OnClick
            ' called through reflection, which raises Click as a user's tap does, such as a text
            ' box that opens a keypad.
            Return Run(Sub() If TypeOf ctl Is Button Then CType(ctl, Button).PerformClick() Else GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty}))
        End Function

        ' Does what opens the chain's first screen (a click, a screen shown) and runs the chain.
        Public Function Run(ByVal act As Action) As Chain
            ' Each Run gets 30 seconds from its own start.
            m_datEnd = Now.AddSeconds(30)
            ' The timer starts before the action, because the action usually blocks inside
            ' ShowDialog and the ticks must run inside that loop.
            m_tmr.Start()
            Try
                act()
                ' Runs steps and answers queued with BeginInvoke that have not yet run.
                Application.DoEvents()
            Finally
                ' Stopped in Finally, so a throwing action does not leave the timer ticking into
                ' the next test.
                m_tmr.Stop()
            End Try
            Return Me
        End Function

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_tmr.Tick
            ' A screen that shows a box while it loads gets its step once the box is answered.
            Dim blnBox As Boolean = Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible AndAlso f.GetType.Name = "MessageBoxForm")
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                ' Only visible modal forms are handled; forms a test opens with Show are never
                ' touched.
                If Not f.Modal OrElse Not f.Visible Then Continue For
                ' After the deadline each visible modal form is closed and noted, including ones
                ' already seen, so nested dialogs unwind and the test goes on to fail on its
                ' assertions.
                If Now > m_datEnd Then Messages.Add("left open: " & f.GetType.Name) : f.Close() : Continue For
                If m_setSeen.Contains(f) OrElse (blnBox AndAlso f.GetType.Name <> "MessageBoxForm") Then Continue For
                ' Marked as seen before its step runs, so the next tick cannot start the same step
                ' again.
                m_setSeen.Add(f)
                If m_dicSteps.ContainsKey(f.GetType) Then
                    Dim act As Action(Of Form) = m_dicSteps(f.GetType)
                    ' Removed so that the step runs for one form only.
                    m_dicSteps.Remove(f.GetType)
                    ' Queued with BeginInvoke so that the step runs after this tick returns,
                    ' inside the form's own message loop; a step that opens another dialog then
                    ' does not block the tick.
                    f.BeginInvoke(New MethodInvoker(Sub() act(f)))
                ElseIf f.GetType.Name = "MessageBoxForm" Then
                    ' The box text comes from a private field read through reflection; when that
                    ' field is not found, the caption in f.Text is kept instead.
                    Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Messages.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                    ' Buttons are looked for in the order Yes, &Yes, OK, &OK: a Yes/No box is
                    ' answered Yes, an OK-only box OK.
                    Dim btn As Button = If(StandInDb.BarButton(f, "Yes"), If(StandInDb.BarButton(f, "&Yes"), If(StandInDb.BarButton(f, "OK"), StandInDb.BarButton(f, "&OK"))))
                    ' With none of those buttons, setting DialogResult to Yes closes the modal
                    ' box.
                    f.BeginInvoke(New MethodInvoker(Sub() If btn IsNot Nothing Then btn.PerformClick() Else f.DialogResult = DialogResult.Yes))
                End If
            Next
        End Sub
    End Class

    Private Shared Function Bar(ByVal frm As Form, ByVal strText As String) As Button
        Return StandInDb.BarButton(frm, strText)
    End Function

    Friend Shared Function NewPile() As String
        ' "T-" and six hex digits, such as "T-1a2b3c"; PickDriven splits it into area "T" and
        ' number "-1a2b3c".
        Return "T-" & Guid.NewGuid.ToString("N").Substring(0, 6)
    End Function

    Private Shared Sub Schedule(ByVal strPile As String, Optional ByVal strPredrill As String = "No")
        ' The same fixed values for every pile; only the pile number and the pre-drill answer
        ' change.
        clsDBPileSchedule.Insert(strPile, strPredrill, Nothing, Nothing, Nothing, "610", "12.7", Nothing, Nothing, "3.0", "2.0", Nothing, Nothing, "1.0", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "12", Nothing,
                                 Now, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
    End Sub

    ' Check list answered with a rig and platform RL, then Next Page.
    Private Shared Sub AnswerCheckList(ByVal frm As frmTabletDrivingCheckList)
        frm.cboRigNo.SelectedIndex = 1
        frm.txtPlatformRL.Text = "3.0"
        frm.chkIpilerReady.Checked = True
        ' Next Page moves on, so the chain's next step gets the page that opens.
        Bar(frm, "Next Page").PerformClick()
    End Sub

    ' Only the boxes the version shows are filled.
    Private Shared Sub FillFinalDrive(ByVal frm As frmTabletFinalDrive)
        ' Only visible boxes that are still empty are filled, so a value a step typed before
        ' calling this, such as a driven length of 9.5, is kept.
        For Each txt As TextBox In {frm.txtFinalSetPer10Blows, frm.txtFinalSet, frm.txtOffsetX, frm.txtOffsetY, frm.txtDrivenLength, frm.txtDepthToTopOfSoil, frm.txtTempCompression}
            If txt.Visible AndAlso txt.Text = "" Then txt.Text = "1.5"
        Next
        frm.cboHammerDrop.SelectedIndex = 1 : frm.cboVerticalityX.SelectedIndex = 1 : frm.cboVerticalityY.SelectedIndex = 1
        ' The combos are set before saving, since a test shows that Save stays disabled until
        ' Verticality Y is chosen.
        frm.btnSave.PerformClick()
    End Sub


    Private Shared Function SavedPipeLength(ByVal strPile As String) As String
        ' With no row for the pile, Scalar returns Nothing and ToString throws, failing the test;
        ' a NULL length gives "".
        Return StandInDb.Scalar("SELECT PipeLength FROM PileInstallationRecord WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile)).ToString
    End Function

    ' A driven pile, through START NEW of the pipe-register version.
    Private Shared Function DriveNewPile(ByVal strPile As String, Optional ByVal strPredrill As String = "No", Optional ByVal stepCheckList As Action(Of frmTabletDrivingCheckList) = Nothing, Optional ByVal stepFinalDrive As Action(Of frmTabletFinalDrive) = Nothing) As Chain
        ' The pipe number is "TP" followed by the pile number; the extension and welding tests
        ' build it the same way.
        Dim strPipe As String = "TP" & strPile
        Schedule(strPile, strPredrill)
        ' The pipe is put in the register before the matching screen looks it up.
        clsDBPipe.Insert(strPipe, "CN", Nothing, Nothing, "610", "12.7", "12", Nothing, Nothing, True, Nothing, Nothing, Now, Nothing)
        Using frm As New frmTabletMatchingPipe()
            frm.Show()
            frm.txtPileNo.Text = strPile : frm.txtPipeNo.Text = strPipe
            ' The given steps replace the defaults when passed; the chain is returned so callers
            ' can show its messages when an assertion fails.
            Return New Chain().On(Of frmTabletDrivingCheckList)(If(stepCheckList, AddressOf AnswerCheckList)).On(Of frmTabletFinalDrive)(If(stepFinalDrive, AddressOf FillFinalDrive)).Run(Bar(frm, "Next Page"))
        End Using
    End Function

    ' Picks a pile in the driven-pile picker of a search screen: area, number, Search.
    Private Shared Sub PickDriven(ByVal pBody As Control, ByVal strPile As String)
        ' The first pile picker on the panel; First throws when there is none.
        Dim uc As ucTabletPileList = pBody.Controls.OfType(Of ucTabletPileList).First
        uc.cboPileArea.SelectedIndex = uc.cboPileArea.FindStringExact("T")
        ' The number is typed without its first character, which is the area chosen above.
        uc.txtPileNumber.Text = strPile.Substring(1)
        uc.btnSearch.PerformClick()
        Application.DoEvents()
        ' The picker must have resolved to the whole pile number before the caller goes on.
        Assert.Equal(strPile, uc.PileNumber)
    End Sub

    ' A signature as the pad holds it after one stroke.
    Private Shared Function Signature() As String
        ' A string, two Int32 values and four Int16 values written in a fixed order, then base64
        ' with the "ISS1:" prefix; the same text comes back on every call, so it can be compared
        ' with what was saved.
        Using ms As New IO.MemoryStream(), bw As New IO.BinaryWriter(ms)
            bw.Write("Tablet Tester") : bw.Write(1) : bw.Write(2)
            For Each i As Short In {10, 10, 60, 40} : bw.Write(i) : Next
            Return "ISS1:" & Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    Private Shared Sub Sign(ByVal sig As Microsoft.TabletPC.InkSecureSignature.InkSecureSignature)
        ' The value is set before Accept, so Accept takes this signature.
        sig.Value = Signature()
        StandInDb.BarButton(sig, "Accept").PerformClick()
    End Sub

    Private Shared Function Driven(ByVal strPile As String) As DataTable
        ' The records of the pile at the current location; DriveNewPile's tests expect one
        ' completed row.
        Return clsDBPileInstallationRecord.GetPileInstallationRecord(New Guid(g_strCurrentLocationID), strPile)
    End Function

    <Fact>
    Public Sub Menu_FirstLoginAsksTheLocationThenEnablesTheRolesAndGreets()
        ' The location in the globals and the settings are kept, to be restored in Finally.
        Dim astrKeep() As String = {g_strCurrentLocationID, g_strCurrentLocationName, g_AppSettings.CurrentLocationID, g_AppSettings.CurrentLocationName}
        Using frm As New frmLogin()
            frm.Show()
            frm.txtUserName.Text = "admin" : frm.txtPassword.Text = "admin"
            ' Logging in as admin sets the logon names the menu greets with.
            frm.btnLogin.PerformClick()
        End Using
        ' With no current location, the menu asks for one when it loads.
        g_strCurrentLocationID = "" : g_strCurrentLocationName = ""
        Try
            Using frm As New frmTabletMenuMain()
                ' The action is showing the menu itself; its load opens frmLocation modally, and
                ' the chain answers it.
                Call New Chain().On(Of frmLocation)(Sub(f)
                                                      f.cboLocation.SelectedIndex = f.cboLocation.FindStringExact("Head Office")
                                                      f.btnSave.PerformClick()
                                                  End Sub).Run(AddressOf frm.Show)
                Assert.Equal("Head Office", g_strCurrentLocationName)
                Assert.True(frm.btnPileDriving.Enabled AndAlso frm.btnCoatingRepair.Enabled)
                Assert.Equal("Hi, System", frm.lblUserName.Text)
            End Using
        Finally
            ' Everything is restored and saved, even on failure, so later tests keep the fixture's
            ' location.
            g_strCurrentLocationID = astrKeep(0) : g_strCurrentLocationName = astrKeep(1)
            g_AppSettings.CurrentLocationID = astrKeep(2) : g_AppSettings.CurrentLocationName = astrKeep(3)
            g_AppSettings.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub ChangePassword_TwiceInOneLogon()
        ' A unique user name each run, so the user is new and its password starts as "first".
        Dim strUser As String = "U" & Guid.NewGuid.ToString("N").Substring(0, 8), chn As New Chain()
        Using frm As New frmUserAddEdit(Guid.Empty)
            frm.Show()
            frm.txtUserName.Text = strUser : frm.txtPassword.Text = "first"
            frm.txtFirstName.Text = "F" & strUser : frm.txtLastName.Text = "Tester"
            frm.cboPosition.SelectedIndex = 1 : frm.chkIsActive.Checked = True
            ' Any box the save shows is closed; the count is not checked.
            StandInDb.ClickClosingBoxes(frm, Bar(frm, "Save"))
        End Using
        Using frm As New frmLogin()
            frm.Show()
            frm.txtUserName.Text = strUser : frm.txtPassword.Text = "first"
            ' Logging in as the new user makes the password changes below apply to that user.
            chn.Run(frm.btnLogin)
        End Using
        ' The second change gives the password the first one set as the current password.
        For Each astrPass As String() In {New String() {"first", "second"}, New String() {"second", "third"}}
            Using frm As New frmTabletUserChangePass()
                frm.Show()
                frm.txtCurrentPass.Text = astrPass(0) : frm.txtNewPass.Text = astrPass(1) : frm.txtReTypeNewPass.Text = astrPass(1)
                chn.Run(frm.btnChangePass)
            End Using
        Next
        ' Only the last new password may be stored.
        Dim strSaved As Object = StandInDb.Scalar("SELECT Password FROM Users WHERE UserName = @u", New SqlClient.SqlParameter("@u", strUser))
        Assert.True("third".Equals(strSaved), strSaved & " " & String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub NewPile_PreDrillOfferedWhereTheScheduleAsksForIt()
        Dim blnOffered As Boolean
        ' The check list step first records whether pre-drill can be ticked for a schedule saying
        ' "Yes", then answers as usual.
        DriveNewPile(NewPile(), "Yes", Sub(f)
                                            blnOffered = f.chkPredrillComplete.Enabled
                                            AnswerCheckList(f)
                                        End Sub)
        Assert.True(blnOffered)
    End Sub

    <Fact>
    Public Sub NewPile_MatchedPipeDrivenAndShownInHistory()
        Dim strPile As String = NewPile()
        ' The chain's messages are shown when the row is missing or not completed.
        Dim chn As Chain = DriveNewPile(strPile)
        Dim dt As DataTable = Driven(strPile)
        Assert.True(dt.Rows.Count = 1 AndAlso CBool(dt.Rows(0)("IsCompleted")), String.Join(" | ", chn.Messages))
        Assert.Equal("26", dt.Rows(0)("RigPlantNumber").ToString)
        ' The read-only pipe length is the register length of the matched pipe, shown and saved untyped.
        Assert.Equal("12.000", SavedPipeLength(strPile))
        ' The history screen must list the one driven record.
        Using frm As New frmTabletReOpenPileHis(strPile)
            frm.Show()
            Assert.Equal(1, frm.dgPileRecord.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewPile_SaveWaitsForVerticalityY()
        Dim strPile As String = NewPile(), blnEnabled As Boolean = True
        ' The step fills everything but Verticality Y, records whether Save is enabled, then lets
        ' FillFinalDrive choose Y and save, so the pile must still end completed.
        Dim chn As Chain = DriveNewPile(strPile, stepFinalDrive:=Sub(f)
                                                                    ' Everything is filled but Verticality Y, left on "Select...".
                                                                    For Each txt As TextBox In {f.txtFinalSetPer10Blows, f.txtFinalSet, f.txtOffsetX, f.txtOffsetY, f.txtDrivenLength, f.txtDepthToTopOfSoil, f.txtTempCompression}
                                                                        If txt.Visible AndAlso txt.Text = "" Then txt.Text = "1.5"
                                                                    Next
                                                                    f.cboHammerDrop.SelectedIndex = 1 : f.cboVerticalityX.SelectedIndex = 1
                                                                    blnEnabled = f.btnSave.Enabled
                                                                    FillFinalDrive(f)
                                                                End Sub)
        Assert.False(blnEnabled)
        Assert.True(CBool(Driven(strPile).Rows(0)("IsCompleted")), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub NewPile_SectionVersionDrivenThroughSectionView()
        ' The configured version is kept and restored in Finally, so later tests run with it.
        Dim strPile As String = NewPile(), chn As Chain, strShown As String = "", intVersion As Integer = g_DPSConfiguration.DPSVersionID
        Schedule(strPile)
        g_DPSConfiguration.DPSVersionID = eDPSVersion.Garviza
        Try
            Using frm As New frmTabletPileInspection()
                frm.Show()
                ' One section, number 1, of 6.000 is entered before Next Page.
                frm.txtPileNo.Text = strPile : frm.txtSectionNo.Text = "1" : frm.txtSectionLength.Text = "6.000"
                ' The chain goes check list, section view (one row, then Final Driving), then
                ' final drive, where the shown pipe length is read before saving.
                chn = New Chain().On(Of frmTabletDrivingCheckList)(AddressOf AnswerCheckList) _
                                 .On(Of frmTabletSectionView)(Sub(f)
                                                                  Assert.Equal(1, f.dgSection.Rows.Count)
                                                                  f.btnFinalDriving.PerformClick()
                                                              End Sub) _
                                 .On(Of frmTabletFinalDrive)(Sub(f)
                                                                 strShown = f.txtPipeLength.Text
                                                                 FillFinalDrive(f)
                                                             End Sub).Run(Bar(frm, "Next Page"))
            End Using
        Finally
            g_DPSConfiguration.DPSVersionID = intVersion
        End Try
        Dim dt As DataTable = Driven(strPile)
        Assert.True(dt.Rows.Count = 1 AndAlso CBool(dt.Rows(0)("IsCompleted")), String.Join(" | ", chn.Messages))
        Assert.Equal("6.000", StandInDb.Scalar("SELECT PitchedLength FROM PileInstallationRecord WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile)).ToString)
        ' The total pitched length is shown in the read-only pipe length and saved from there.
        Assert.Equal("6.000", strShown)
        Assert.Equal("6.000", SavedPipeLength(strPile))
    End Sub

    <Fact>
    Public Sub ReDrive_SignedOffAndSaved()
        Dim strPile As String = NewPile()
        DriveNewPile(strPile)
        ' The driven length 2.5 is typed straight in; the empty chain only answers boxes.
        Dim chn As Chain = ReDrive(strPile, Sub(f) f.txtDrivenLength.Text = "2.5", New Chain())
        ' A re-drive is saved under the pile number with "-RD" added.
        Dim strSig As Object = StandInDb.Scalar("SELECT Signature FROM PileInstallationRecord WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile & "-RD"))
        Assert.True(Signature().Equals(strSig), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub ReDrive_DrivenLengthBeyondThePipeKeptWhenConfirmed()
        Dim strPile As String = NewPile()
        DriveNewPile(strPile)
        ' The pipe is 12 m; 13 m is entered on the keypad and the warning answered Yes.
        Dim chn As Chain = ReDrive(strPile, Sub(f) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtDrivenLength, {EventArgs.Empty}),
                                   New Chain().On(Of frmKeypadNumeric)(Sub(k)
                                                                           k.Value = 13D
                                                                           k.butOK.PerformClick()
                                                                       End Sub))
        Assert.True(13D = Saved("SELECT DrivenLength FROM PileInstallationRecord WHERE PileNumber = @p", strPile & "-RD"), String.Join(" | ", chn.Messages))
    End Sub

    ''' <summary>Re-drives a driven pile from the re-drive search: check list, sign-off, then the final re-drive page
    ''' filled and saved, its driven length entered by enterDrivenLength; chn holds any other answers.</summary>
    Private Shared Function ReDrive(ByVal strPile As String, ByVal enterDrivenLength As Action(Of frmTabletFinalReDrive), ByVal chn As Chain) As Chain
        ' The search opens with Nothing passed to its constructor.
        Using frm As New frmTabletReDriveSearch(Nothing)
            frm.Show()
            PickDriven(frm.pBody, strPile)
            ' The steps are added to the caller's chain, which is returned, so its messages
            ' include those of the caller's own steps.
            Return chn.On(Of frmTabletDrivingCheckList)(AddressOf AnswerCheckList) _
                      .On(Of frmTabletReDriveSignOff)(Sub(f) Sign(f.InkSecureSignature1)) _
                      .On(Of frmTabletFinalReDrive)(Sub(f)
                                                        ' These boxes get 2.5, and the driven length is left
                                                        ' to enterDrivenLength.
                                                        For Each txt As TextBox In {f.txtFinalSetPer10Blows, f.txtFinalSet, f.txtOffsetX, f.txtOffsetY, f.txtDepthToTopOfSoil}
                                                            txt.Text = "2.5"
                                                        Next
                                                        enterDrivenLength(f)
                                                        f.cboHammerDrop.SelectedIndex = 1 : f.cboVerticalityX.SelectedIndex = 1 : f.cboVerticalityY.SelectedIndex = 1
                                                        f.btnSave.PerformClick()
                                                    End Sub).Run(Bar(frm, "New Record"))
        End Using
    End Function

    <Fact>
    Public Sub ReStrike_EditedFromHistoryTakesTheNewlyPickedPile()
        ' The second pile is only scheduled, not driven; it is picked later while editing.
        Dim strPile As String = NewPile(), strPile2 As String = NewPile(), chn As Chain
        DriveNewPile(strPile) : Schedule(strPile2)
        Using frm As New frmTabletReStrikeSearch(Nothing)
            frm.Show()
            PickDriven(frm.pBody, strPile)
            ' The first restrike is recorded for the first pile.
            Call New Chain().On(Of frmTabletReStrike)(Sub(f)
                                                       f.cboRigNo.SelectedIndex = 1 : f.cboHammerDrop.SelectedIndex = 1 : f.txtRestrikeSet.Text = "5"
                                                       Bar(f, "Save & Close").PerformClick()
                                                   End Sub).Run(Bar(frm, "New Record"))
        End Using
        ' The record is opened again from its history and another pile picked before saving.
        Using frm As New frmTabletReStrikeHis(strPile)
            frm.Show()
            ' The record is selected before Edit, so Edit opens it.
            UserActions.ClickCell(frm.dgPileRecord, "PileNumber", strPile)
            ' The restrike step clicks the pile number box, which opens the pile list modally
            ' inside that step; the chain picks the second pile there, then Save & Close runs once
            ' the list has closed.
            chn = New Chain().On(Of frmTabletPileList)(Sub(f)
                                                          PickDriven(f.SplitContainer1.Panel1, strPile2)
                                                          Bar(f, "Select").PerformClick()
                                                      End Sub) _
                             .On(Of frmTabletReStrike)(Sub(f)
                                                           GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtPileNo, {EventArgs.Empty})
                                                           Bar(f, "Save & Close").PerformClick()
                                                       End Sub).Run(Bar(frm, "Edit"))
        End Using
        ' Exactly one restrike must now be saved under the second pile.
        Assert.True(1 = CInt(StandInDb.Scalar("SELECT COUNT(*) FROM PileReStrike WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile2))), String.Join(" | ", chn.Messages))
    End Sub

    <Theory>
    <InlineData(frmTabletPileTesting.PileTestingType.IndicatorPiles)>
    <InlineData(frmTabletPileTesting.PileTestingType.PDA)>
    <InlineData(frmTabletPileTesting.PileTestingType.PDAReStrike)>
    <InlineData(frmTabletPileTesting.PileTestingType.PDAEndOfDrive)>
    <InlineData(frmTabletPileTesting.PileTestingType.Compression)>
    <InlineData(frmTabletPileTesting.PileTestingType.Tensile)>
    <InlineData(frmTabletPileTesting.PileTestingType.Lateral)>
    Public Sub PileTest_RecordedForDrivenPile(ByVal typ As frmTabletPileTesting.PileTestingType)
        Dim strPile As String = NewPile(), chn As Chain
        DriveNewPile(strPile)
        Using frm As New frmTabletPileTesting(typ)
            frm.Show()
            PickDriven(frm.pBody, strPile)
            ' No steps: New Record records the test at once, and the chain only answers boxes.
            chn = New Chain().Run(Bar(frm, "New Record"))
        End Using
        ' The test type is stored as its integer value, so the type is cast to compare.
        Assert.True(1 = CInt(StandInDb.Scalar("SELECT COUNT(*) FROM PileTesting WHERE PileNumber = @p AND PileTestingType = @t", New SqlClient.SqlParameter("@p", strPile), New SqlClient.SqlParameter("@t", CInt(typ)))), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub PileExtension_SavedAndShownInHistory()
        Dim strPile As String = NewPile(), chn As Chain
        DriveNewPile(strPile)
        ' The driven record's ID links the extension to the installation.
        Dim guidInstall As Guid = CType(Driven(strPile).Rows(0)("PipeRecordID"), Guid)
        Using frm As New frmTabletPileExt("TP" & strPile, strPile, guidInstall)
            frm.Show()
            frm.txtPipeNo.Text = "EX" & strPile : frm.txtLength.Text = "4.5" : frm.txtLengthTrimmed.Text = "0.1"
            chn = New Chain().Run(Bar(frm, "Save & Close"))
        End Using
        Using frm As New frmTabletPileExtHis("TP" & strPile, strPile, guidInstall)
            frm.Show()
            Assert.True(frm.dgPileExt.Rows.Count = 1, String.Join(" | ", chn.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub CutOff_SavedAndShownInHistory()
        Dim strPile As String = NewPile(), chn As Chain
        ' Guid.Empty gives a new cut-off rather than one opened for editing.
        Using frm As New frmTabletPileCutOff(Guid.Empty, strPile, "2.0", "1.0", "0.5")
            frm.Show()
            frm.txtActualOffCutLength.Text = "0.45"
            chn = New Chain().Run(Bar(frm, "Save & Close"))
        End Using
        Assert.True(1 = CInt(StandInDb.Scalar("SELECT COUNT(*) FROM PileCutOff WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile))), String.Join(" | ", chn.Messages))
        Using frm As New frmTabletPileCutOffHis(strPile)
            frm.Show()
            Assert.Equal(1, frm.dgPileRecord.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CutOff_EmptyOrNonNumericLengthRefused()
        Dim strPile As String = NewPile()
        Using frm As New frmTabletPileCutOff(Guid.Empty, strPile, "2.0", "1.0", "0.5")
            frm.Show()
            ' Each value gives exactly one box and saves nothing, as the count at the end checks.
            For Each strValue As String In {"", "abc"}
                frm.txtActualOffCutLength.Text = strValue
                Dim chn As Chain = New Chain().Run(Bar(frm, "Save & Close"))
                Assert.Equal(1, chn.Messages.Count)
            Next
        End Using
        Assert.Equal(0, CInt(StandInDb.Scalar("SELECT COUNT(*) FROM PileCutOff WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile))))
    End Sub

    <Fact>
    Public Sub Weld_SignedAtInspectionAndShownInSearch()
        Dim strPile As String = NewPile(), strWelder As String = "Welder " & strPile, strShown As String = "", chn As Chain
        DriveNewPile(strPile)
        ' The extension row is inserted directly, so the welding search has a piece to find.
        clsDBPipeExtension.Insert(CType(Driven(strPile).Rows(0)("PipeRecordID"), Guid), strPile, "EX" & strPile, New Guid(g_strCurrentLocationID), "4.5", "", Now, Now, "0.1", "Tester", "TP" & strPile)
        ' Master rows with unique names, so FindStringExact picks exactly these.
        clsDBmWelder.Insert(strWelder) : clsDBmWeldBatch.Insert("B" & strPile) : clsDBmWeldProcedure.Insert("WPS" & strPile)
        Using frm As New frmTabletPileExtSearch("Pile Welding")
            frm.Show()
            ' A click on the pile number box opens the driven-pile list; its step searches area T,
            ' selects the pile's row and confirms.
            Call New Chain().On(Of frmTabletPileDrivenList)(Sub(f)
                                                           f.cboPileArea.SelectedIndex = f.cboPileArea.FindStringExact("T")
                                                           f.btnSearch.PerformClick()
                                                           UserActions.ClickCell(f.dgPileRecord, "Pile Number", strPile)
                                                           Bar(f, "Select").PerformClick()
                                                       End Sub).Run(frm.txtPileNumber)
            ' Search opens the welding screen, whose step then opens the inspection screen.
            chn = New Chain().On(Of frmTabletWelding)(Sub(f)
                                                          f.cboWelderName.SelectedIndex = f.cboWelderName.FindStringExact(strWelder)
                                                          f.cboWeldBatchNo.SelectedIndex = f.cboWeldBatchNo.FindStringExact("B" & strPile)
                                                          f.txtWeldVerticalityH.Text = "1.000" : f.txtWeldVerticalityV.Text = "2.000"
                                                          f.chkWeldVerticalityHYes.Checked = True : f.chkWeldVerticalityVYes.Checked = True
                                                          ' A procedure picked and then put back to "Select..." is refused.
                                                          f.cboWeldProcedure.SelectedIndex = f.cboWeldProcedure.FindStringExact("WPS" & strPile)
                                                          ' Index 0 is "Select...".
                                                          f.cboWeldProcedure.SelectedIndex = 0
                                                          ' This first try is refused with "Please select Weld
                                                          ' Procedure!", which the chain answers and keeps;
                                                          ' the procedure is then chosen again and the
                                                          ' inspection opens.
                                                          Bar(f, "Do Inspection").PerformClick()
                                                          f.cboWeldProcedure.SelectedIndex = f.cboWeldProcedure.FindStringExact("WPS" & strPile)
                                                          Bar(f, "Do Inspection").PerformClick()
                                                      End Sub) _
                             .On(Of frmTabletWeldingInspection)(Sub(f)
                                                                    f.txtSpliceVerticalityH.Text = "1.000" : f.txtSpliceVerticalityV.Text = "2.000"
                                                                    f.chkToleranceHYes.Checked = True : f.chkToleranceVYes.Checked = True : f.chkWeldMeetInspectionYes.Checked = True
                                                                    Sign(f.InkSecureSignature1)
                                                                End Sub).Run(frm.btnSearch)
            ' The search opens the recorded weld again, with its welder.
            Call New Chain().On(Of frmTabletWelding)(Sub(f)
                                                    strShown = f.cboWelderName.Text
                                                    f.Close()
                                                End Sub).Run(frm.btnSearch)
        End Using
        ' The signature is looked up by pile, welder and procedure together.
        Dim strSig As Object = StandInDb.Scalar("SELECT InspectorSignature FROM Welding WHERE PileNumber = @p AND WelderName = @w AND WeldProcedure = @wp", New SqlClient.SqlParameter("@p", strPile), New SqlClient.SqlParameter("@w", strWelder), New SqlClient.SqlParameter("@wp", "WPS" & strPile))
        Assert.True(Signature().Equals(strSig), String.Join(" | ", chn.Messages))
        Assert.Contains("Please select Weld Procedure!", chn.Messages)
        Assert.Equal(strWelder, strShown)
    End Sub

    <Fact>
    Public Sub Weld_OpenedByItsIdAloneShowsAndKeepsTheRecord()
        Dim strPile As String = NewPile(), strWelder As String = "Welder " & strPile, strShown As String = "", chn As Chain
        DriveNewPile(strPile)
        Dim guidExt As Guid = clsDBPipeExtension.Insert(CType(Driven(strPile).Rows(0)("PipeRecordID"), Guid), strPile, "EX" & strPile, New Guid(g_strCurrentLocationID), "4.5", "", Now, Now, "0.1", "Tester", "TP" & strPile)
        clsDBmWelder.Insert(strWelder) : clsDBmWeldBatch.Insert("B" & strPile) : clsDBmWeldProcedure.Insert("WPS" & strPile)
        ' Recorded as the welding search opens the piece, then opened by the weld's ID alone, changed and saved.
        Dim drExt As DataRow = clsDBPipeExtension.GetDataTable(guidExt).Rows(0)
        ' The arguments are taken from the extension row; appending "" turns a DBNull into an
        ' empty string.
        Using frm As New frmTabletWelding(Guid.Empty, guidExt, strPile, "TP" & strPile, "EX" & strPile, drExt("Length") & "", drExt("LengthTrimmedForWeldPrep") & "", drExt("CreatedDate"))
            ' The action is ShowDialog on the same screen, so the chain meets it as a modal form
            ' and runs the step.
            Call New Chain().On(Of frmTabletWelding)(Sub(f)
                                                      f.cboWelderName.SelectedIndex = f.cboWelderName.FindStringExact(strWelder)
                                                      f.cboWeldBatchNo.SelectedIndex = f.cboWeldBatchNo.FindStringExact("B" & strPile)
                                                      f.cboWeldProcedure.SelectedIndex = f.cboWeldProcedure.FindStringExact("WPS" & strPile)
                                                      f.txtWeldVerticalityH.Text = "1.000" : f.txtWeldVerticalityV.Text = "2.000"
                                                      f.chkWeldVerticalityHYes.Checked = True : f.chkWeldVerticalityVYes.Checked = True
                                                      Bar(f, "Save & Close").PerformClick()
                                                  End Sub).Run(Sub() frm.ShowDialog())
        End Using
        ' Reads one column of the pile's weld as a string; the column name is put into the SQL
        ' text.
        Dim Weld = Function(strColumn As String) StandInDb.Scalar("SELECT " & strColumn & " FROM Welding WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile)).ToString
        ' The values saved the first time, which reopening by the weld's ID alone must not change.
        Dim astrKept() As String = {Weld("PileLength"), Weld("PileDiameter"), guidExt.ToString}
        ' Opened by the weld's ID only; the screen has to load the rest from the saved record.
        Using frm As New frmTabletWelding(New Guid(Weld("WeldingID")))
            chn = New Chain().On(Of frmTabletWelding)(Sub(f)
                                                          strShown = f.cboWelderName.Text
                                                          f.txtWeldVerticalityH.Text = "3.000"
                                                          Bar(f, "Save & Close").PerformClick()
                                                      End Sub).Run(Sub() frm.ShowDialog())
        End Using
        Assert.True("3.000" = Weld("WeldVerticalityH"), String.Join(" | ", chn.Messages))
        Assert.Equal(strWelder, strShown)
        ' Pile length, diameter and extension ID are the same after the second save.
        Assert.Equal(astrKept, {Weld("PileLength"), Weld("PileDiameter"), Weld("PipeExtensionID")})
    End Sub

    ' The panel of the pile picked on the pile bar of a coating page.
    Private Shared Function Shown(Of T As Control)(ByVal frm As Form) As T
        ' Find with True searches the whole control tree for "pBody"; Single throws unless exactly
        ' one panel of type T is visible, the one for the pile picked.
        Return frm.Controls.Find("pBody", True)(0).Controls.OfType(Of T).Single(Function(c) c.Visible)
    End Function

    Private Shared Function PileBar(ByVal frm As Form) As ucTabletCoatingMenuBar
        ' The one pile bar inside "pMenu"; Single throws when there is none or more than one.
        Return frm.Controls.Find("pMenu", True)(0).Controls.OfType(Of ucTabletCoatingMenuBar).Single
    End Function

    <Fact>
    Public Sub CoatingRepair_TwoPilesSignedAndShownInHistory()
        Dim strPile As String = NewPile(), strPile2 As String = NewPile(), chn As New Chain()
        Schedule(strPile) : Schedule(strPile2)
        Using frm As New frmTabletMenuCoating()
            frm.Show()
            ' On is called on chn itself, so that the coating step can add a second search step
            ' after the first one has run and been removed.
            chn.On(Of frmTabletCoatingSearch)(Sub(f)
                                                  PickDriven(f.pBody, strPile)
                                                  Bar(f, "New Record").PerformClick()
                                              End Sub) _
               .On(Of frmTabletCoating)(Sub(f)
                                            ' The second pile is picked through the pile bar.
                                            chn.On(Of frmTabletCoatingSearch)(Sub(s)
                                                                                  PickDriven(s.pBody, strPile2)
                                                                                  Bar(s, "New Record").PerformClick()
                                                                              End Sub)
                                            ' The second pile button opens a new search, which the
                                            ' step registered above answers; the page goes on once
                                            ' it has closed.
                                            PileBar(f).btnPileNo2.PerformClick()
                                            Bar(f, "Next Page").PerformClick()
                                        End Sub) _
               .On(Of frmTabletCoatingP2)(Sub(f) Bar(f, "Next Page").PerformClick()) _
               .On(Of frmTabletCoatingP3)(Sub(f)
                                              ' Page 3 is filled for the second pile, the last one
                                              ' picked.
                                              Shown(Of ucTabletCoatingBodyP3)(f).cboFinishHour.Text = "09"
                                              Shown(Of ucTabletCoatingBodyP3)(f).cboFinishMin.Text = "30"
                                              Bar(f, "Next Page").PerformClick()
                                          End Sub) _
               .On(Of frmTabletCoatingP4)(Sub(f)
                                              Shown(Of ucTabletCoatingBodyP4)(f).txtDryBulbTemp.Text = "22"
                                              ' The page opens on the second pile, so 22 goes to
                                              ' it and 11 to the first pile once switched: {"11",
                                              ' "22"} below.
                                              PileBar(f).btnPileNo1.PerformClick()
                                              Shown(Of ucTabletCoatingBodyP4)(f).txtDryBulbTemp.Text = "11"
                                              Bar(f, "Next Page").PerformClick()
                                          End Sub) _
               .On(Of frmTabletCoatingP5)(Sub(f)
                                              Shown(Of ucTabletCoatingBodyP5)(f).cboFinishHour.Text = "11"
                                              ' The page opens on the first pile, so 11 goes to it
                                              ' and 12 to the second pile.
                                              PileBar(f).btnPileNo2.PerformClick()
                                              Shown(Of ucTabletCoatingBodyP5)(f).cboFinishHour.Text = "12"
                                              Bar(f, "Next Page").PerformClick()
                                          End Sub) _
               .On(Of frmTabletCoatingP6)(Sub(f)
                                              ' Page 6 shows the second pile, picked last on page
                                              ' 5.
                                              Dim uc As ucTabletCoatingBodyP6 = Shown(Of ucTabletCoatingBodyP6)(f)
                                              uc.txtActualDryThickness.Text = "350"
                                              uc.cboCorrectiveAction.Text = "Remove Coating + Re-paint"
                                              Sign(uc.InkSecureSignature1)
                                              Bar(f, "Finish & Close").PerformClick()
                                          End Sub).Run(frm.btnCoating)
        End Using
        ' The text typed as actual dry thickness is looked up in the ActualFirmThickness column.
        Dim strSig As Object = StandInDb.Scalar("SELECT OperatorSignature FROM Coating WHERE PileNumber = @p AND ActualFirmThickness = '350'", New SqlClient.SqlParameter("@p", strPile2))
        Assert.True(Signature().Equals(strSig), String.Join(" | ", chn.Messages))
        Dim Coating = Function(strColumn As String, strKey As String) StandInDb.Scalar("SELECT " & strColumn & " FROM Coating WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strKey))
        ' Each pile keeps its own page 4 and 5 readings; the second pile, shown on pages 3 and 6, its mixing time and action.
        Assert.Equal({"11", "22"}, {Coating("PaintingDryBulbTemp", strPile), Coating("PaintingDryBulbTemp", strPile2)})
        ' Finish hours 11 and 12 belong to the first and second pile.
        Assert.Equal({11, 12}, {CDate(Coating("PaintingFinishTime2", strPile)).Hour, CDate(Coating("PaintingFinishTime2", strPile2)).Hour})
        Assert.Equal("09:30", CDate(Coating("MixingFinishTime", strPile2)).ToString("HH:mm"))
        Assert.Equal("Remove Coating + Re-paint", Coating("CorrectiveAction", strPile2))
        Using frm As New frmTabletCoatingHis(strPile2, False)
            frm.Show()
            Assert.Equal(1, frm.dgPileRecord.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CoatingRepair_SamePileRefusedOnPileBar()
        ' A pile number with small letters, as a schedule may hold it.
        Dim strPile As String = NewPile() & "a", strShown As String = "", chn As New Chain()
        ' The schedule holds the number with a lowercase "a".
        Schedule(strPile)
        Using frm As New frmTabletMenuCoating()
            frm.Show()
            chn.On(Of frmTabletCoatingSearch)(Sub(f)
                                                  PickDriven(f.pBody, strPile)
                                                  Bar(f, "New Record").PerformClick()
                                              End Sub) _
               .On(Of frmTabletCoating)(Sub(f)
                                            ' The same pile picked again through the pile bar.
                                            chn.On(Of frmTabletCoatingSearch)(Sub(s)
                                                                                  PickDriven(s.pBody, strPile)
                                                                                  Bar(s, "New Record").PerformClick()
                                                                              End Sub)
                                            PileBar(f).btnPileNo2.PerformClick()
                                            ' After the refusal the second pile button still shows
                                            ' "Select Pile...".
                                            strShown = PileBar(f).btnPileNo2.Text
                                            Bar(f, "Close").PerformClick()
                                        End Sub).Run(frm.btnCoating)
        End Using
        Assert.True(chn.Messages.Contains("You already selected this Pile Number. Please select another one."), String.Join(" | ", chn.Messages))
        Assert.Equal("Select Pile...", strShown)
    End Sub

    <Fact>
    Public Sub NCR_NewReportWithNoRemedialTypePickedSavesNone()
        Dim strPile As String = NewPile(), chn As Chain
        Using frm As New frmTabletNCRSearch(Nothing)
            frm.Show()
            frm.txtPileNumber.Text = strPile
            chn = New Chain().On(Of frmTabletNCR)(Sub(f)
                                                    ' A category is chosen, but no remedial type.
                                                    f.cboNCRCategory.SelectedIndex = 1
                                                    Bar(f, "Next Page").PerformClick()
                                                End Sub) _
                             .On(Of frmTabletNCRP2)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletNCRP3)(Sub(f) Sign(f.InkSecureSignature1)).Run(Bar(frm, "Add"))
        End Using
        Dim strType As Object = StandInDb.Scalar("SELECT RemedialType FROM NonConformance WHERE PileNumber = @p", New SqlClient.SqlParameter("@p", strPile))
        ' An empty string must be saved, not NULL or a value.
        Assert.True("".Equals(strType), strType & " " & String.Join(" | ", chn.Messages))
    End Sub

    ' Editing from the history screens: the record is picked in the grid, opened with Edit, changed and saved.
    Private Shared Function Saved(ByVal strSql As String, ByVal strKey As String) As Decimal
        ' CDec throws when the scalar is Nothing or DBNull, so a missing row fails the test.
        Return CDec(StandInDb.Scalar(strSql, New SqlClient.SqlParameter("@p", strKey)))
    End Function

    <Fact>
    Public Sub DrivenPile_EditedFromHistory()
        Dim strPile As String = NewPile(), chn As Chain
        DriveNewPile(strPile)
        Using frm As New frmTabletReOpenPileHis(strPile)
            frm.Show()
            UserActions.ClickCell(frm.dgPileRecord, "PileNumber", strPile)
            chn = New Chain().On(Of frmTabletDrivingCheckList)(AddressOf AnswerCheckList) _
                             .On(Of frmTabletFinalDrive)(Sub(f)
                                                             ' 9.5 is typed before FillFinalDrive, which leaves
                                                             ' boxes that are not empty as they are.
                                                             f.txtDrivenLength.Text = "9.5"
                                                             FillFinalDrive(f)
                                                         End Sub).Run(Bar(frm, "View / Edit"))
        End Using
        Assert.True(9.5D = Saved("SELECT DrivenLength FROM PileInstallationRecord WHERE PileNumber = @p", strPile), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub PileExtension_EditedFromHistory()
        Dim strPile As String = NewPile(), chn As Chain
        DriveNewPile(strPile)
        Dim guidInstall As Guid = CType(Driven(strPile).Rows(0)("PipeRecordID"), Guid)
        clsDBPipeExtension.Insert(guidInstall, strPile, "EX" & strPile, New Guid(g_strCurrentLocationID), "4.5", "", Now, Now, "0.1", "Tester", "TP" & strPile)
        Using frm As New frmTabletPileExtHis("TP" & strPile, strPile, guidInstall)
            frm.Show()
            UserActions.ClickCell(frm.dgPileExt, "PipeNumber", "EX" & strPile)
            chn = New Chain().On(Of frmTabletPileExt)(Sub(f)
                                                          f.txtLength.Text = "5.5"
                                                          Bar(f, "Save & Close").PerformClick()
                                                      End Sub).Run(Bar(frm, "Edit"))
        End Using
        Assert.True(5.5D = Saved("SELECT Length FROM PipeExtension WHERE PileNumber = @p", strPile), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub CutOff_EditedFromHistory()
        Dim strPile As String = NewPile(), chn As Chain
        DriveNewPile(strPile)
        Using frm As New frmTabletPileCutOff(Guid.Empty, strPile, "2.0", "1.0", "0.5")
            frm.Show()
            frm.txtActualOffCutLength.Text = "0.45"
            ' The first cut-off is saved before it is edited from the history.
            Call New Chain().Run(Bar(frm, "Save & Close"))
        End Using
        Using frm As New frmTabletPileCutOffHis(strPile)
            frm.Show()
            UserActions.ClickCell(frm.dgPileRecord, "PileNumber", strPile)
            chn = New Chain().On(Of frmTabletPileCutOff)(Sub(f)
                                                             f.txtActualOffCutLength.Text = "0.6"
                                                             Bar(f, "Save & Close").PerformClick()
                                                         End Sub).Run(Bar(frm, "Edit"))
        End Using
        Assert.True(0.6D = Saved("SELECT ActualOffCutLength FROM PileCutOff WHERE PileNumber = @p", strPile), String.Join(" | ", chn.Messages))
    End Sub

    <Fact>
    Public Sub CoatingRepair_EditedFromHistory()
        Dim strPile As String = NewPile(), chn As Chain
        Schedule(strPile)
        ' The coating row is inserted directly, so the history has a record to edit.
        clsDBCoating.InsertCoating(New Guid(g_strCurrentLocationID), strPile, Now, False, False, False, False, "No", "", Now, Now, Now)
        Using frm As New frmTabletCoatingHis(strPile, False)
            frm.Show()
            UserActions.ClickCell(frm.dgPileRecord, "PileNumber", strPile)
            chn = New Chain().On(Of frmTabletCoating)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletCoatingP2)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletCoatingP3)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletCoatingP4)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletCoatingP5)(Sub(f) Bar(f, "Next Page").PerformClick()) _
                             .On(Of frmTabletCoatingP6)(Sub(f)
                                                            ' First is enough here: the edit has one pile, so
                                                            ' there is one body on the page.
                                                            Dim uc As ucTabletCoatingBodyP6 = f.pBody.Controls.OfType(Of ucTabletCoatingBodyP6).First
                                                            uc.txtActualDryThickness.Text = "400"
                                                            Sign(uc.InkSecureSignature1)
                                                            Bar(f, "Finish & Close").PerformClick()
                                                        End Sub).Run(Bar(frm, "Edit"))
        End Using
        Assert.True(400D = Saved("SELECT ActualFirmThickness FROM Coating WHERE PileNumber = @p", strPile), String.Join(" | ", chn.Messages))
    End Sub

End Class

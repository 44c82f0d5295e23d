' Records a pile's final re-drive on a tablet form. On load, PopulateForm shows the readings from
' the previous install record (m_lastInstallRecordID). It also works out the available pipe length
' from the original pipe plus any extensions. The operator enters new readings through keypad and
' termination-comment dialogs, and every edit re-runs CheckHasData to enable or disable Save.
' Saving validates the fields and updates the current record (m_currInstallRecordID) under the
' pile number with "-RD" appended. Closing instead deletes that current record, so the form either
' completes it or discards it.
Imports System.Data.SqlClient

Public Class frmTabletFinalReDrive

#Region "Contructor"
    Private m_strPipeNo As String = ""
    Private m_strPileNo As String = ""
    Private m_strRigNo As String = ""
    Private m_strSignature As String = ""
    Private m_strPlatformRL As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Guid gives Guid.Empty, which is the value the Close branch tests for
    ''' to decide whether there is a record to delete.
    ''' </summary>
    Private m_lastInstallRecordID As Guid = Nothing
    Private m_currInstallRecordID As Guid = Nothing
    ''' <summary>
    ''' Starts as 0 and stays 0 if PopulateForm finds no pipe row, in which case any positive keypad
    ''' entry counts as exceeding the pipe length.
    ''' </summary>
    Private m_decPipeLength As Decimal = Nothing

    ''' <summary>
    ''' Only stores the values; no database work happens until the Load event calls PopulateForm.
    ''' </summary>
    Public Sub New(ByVal pipeNo As String, _
                   ByVal pileNo As String, _
                   ByVal lastinstallRecordID As Guid, _
                   ByVal currInstallRecordID As Guid, _
                   ByVal strRigNo As String, _
                   ByVal strPlatformRL As String, _
                   ByVal strSignature As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strPipeNo = pipeNo
        m_strPileNo = pileNo
        m_strPlatformRL = strPlatformRL
        m_lastInstallRecordID = lastinstallRecordID
        m_currInstallRecordID = currInstallRecordID
        m_strRigNo = strRigNo
        m_strSignature = strSignature
    End Sub
#End Region

#Region "Form Event"
    ''' <summary>
    ''' Item keys are matched as exact strings, so renaming an explorer-bar item key silently
    ''' disables its branch.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim key As String = e.Item.Key
        Select Case key
            Case "Previous Page"
                ' Setting DialogResult closes a modal form, but unlike Close this path leaves the
                ' current install record in the database.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case "Close"
                ' Guid.Empty means there is no current record, so only a plain confirmation is
                ' needed before closing.
                If m_currInstallRecordID = Nothing Then
                    If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Me.Close()
                    End If
                Else
                    If clsGeneralMethods.ShowMsg("Are you sure you want to close this form? The current data will be lost.", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' The record is deleted before the form closes, so the unfinished re-drive
                        ' never stays behind once the user confirms.
                        clsDBPileInstallationRecord.Delete(m_currInstallRecordID)
                        Me.Close()
                    End If
                End If
        End Select
    End Sub

    Private Sub frmTabletFinalReDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName
        ' Index 0 of each combo acts as the "not selected" entry; CheckHasData and the save
        ' validation both treat index 0 as missing.
        cboHammerDrop.SelectedIndex = 0
        cboVerticalityX.SelectedIndex = 0
        cboVerticalityY.SelectedIndex = 0
        ' Runs after the combos are reset so the loaded values are not overwritten.
        PopulateForm()
    End Sub

    Private Sub PopulateForm()
        Dim params(0) As SqlParameter
        ' Looks up the previous drive's record by its ID; the first row returned supplies every
        ' "Last" display box.
        params(0) = New SqlParameter("@PipeRecordID", m_lastInstallRecordID)
        Dim dt As DataTable = clsDBPileInstallationRecord.GetDataTable(params)
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            ' Concatenating with "" turns a DBNull column into an empty string instead of
            ' throwing.
            txtLastFinalSetPer10Blows.Text = dr("FinalSetPer10Blows") & ""
            txtLastFinalSet.Text = dr("FinalSet") & ""
            txtLastVerticalityX.Text = dr("VerticalityX") & ""
            txtLastVerticalityY.Text = dr("VerticalityY") & ""
            txtLastOffSetX.Text = dr("PipeOffsetX") & ""
            txtLastOffSetY.Text = dr("PipeOffsetY") & ""
            txtLastComment.Text = dr("Comment") & ""
            Dim strLastTerminationComment As String = dr("TerminationComment") & ""
            ' Termination comments are stored with "|" between lines; this turns them back into
            ' line breaks for display, the reverse of the join in SavePileInstallationRecord.
            strLastTerminationComment = strLastTerminationComment.Replace("|", vbCrLf)
            txtLastTerminationComment.Text = strLastTerminationComment
            txtLastHammerDrop.Text = dr("HammerDrop") & ""
            txtLastDrivenLength.Text = dr("DrivenLength") & ""
            txtLastDepthToTopOfSpoil.Text = dr("DepthToTopOfSoil") & ""
            txtLastPipeLength.Text = dr("PipeLength") & ""
            dr = Nothing
        End If

        Try
            'Get the original pipenumber and length from this pile number
            Dim params2(1) As SqlParameter
            ' Finds the pile's original pipe so its length, not an extension's, is the base
            ' length.
            params2(0) = New SqlParameter("@PileNumber", m_strPileNo)
            params2(1) = New SqlParameter("@IsOriginalPipe", True)
            Dim dtInstallRecord As DataTable = clsDBPileInstallationRecord.GetDataTable(params2)
            Dim strPipeNumber As String = ""
            If dtInstallRecord.Rows.Count > 0 Then
                strPipeNumber = dtInstallRecord.Rows(0)("PipeNumber") & ""
            Else
                ' When the pile has no original-pipe record, the pipe number passed to the
                ' constructor is used instead.
                strPipeNumber = m_strPipeNo
            End If

            Dim params3(0) As SqlParameter
            params3(0) = New SqlParameter("@PipeNumber", strPipeNumber)
            Dim dtPipe As DataTable = clsDBPipe.GetDataTable(params3)
            If dtPipe.Rows.Count > 0 Then
                Dim dr As DataRow = dtPipe.Rows(0)
                ' A DBNull Length cannot convert to Decimal and throws here; the Catch below
                ' reports it, and m_decPipeLength keeps its old value.
                Dim decPipeOriginalLength As Decimal = dr("Length")

                'minus extension pipe lengths
                Dim params4(0) As SqlParameter
                params4(0) = New SqlParameter("@PileNumber", m_strPileNo)
                Dim dtPipeExtension As DataTable = clsDBPipeExtension.GetDataTable(params4)
                Dim decPipeExtLength As Decimal = 0
                Dim decPipeExtLengthTrimmedForWeldPrep As Decimal = 0
                ' Sums every extension welded onto this pile, both the full lengths and the
                ' amounts trimmed off for weld preparation.
                For Each drPE As DataRow In dtPipeExtension.Rows
                    decPipeExtLength = decPipeExtLength + drPE("Length")
                    decPipeExtLengthTrimmedForWeldPrep = decPipeExtLengthTrimmedForWeldPrep + drPE("LengthTrimmedForWeldPrep")
                Next

                ' Example: a 12.000 original pipe with two 6.000 extensions, each trimmed 0.050,
                ' gives (12.000 + 12.000) - 0.100 = 23.900.
                m_decPipeLength = (decPipeOriginalLength + decPipeExtLength) - decPipeExtLengthTrimmedForWeldPrep
                txtPipeLength.Text = CStr(m_decPipeLength)
                dr = Nothing
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Either returns with DialogResult Yes after a successful update, or leaves the form open
    ''' after a validation message or error.
    ''' </summary>
    Private Sub SavePileInstallationRecord(ByVal isShowMsg As Boolean)
        Try
            Dim strFinalSetPer10Blows As String = Me.txtFinalSetPer10Blows.Text.Trim
            Dim strFinalSet As String = Me.txtFinalSet.Text.Trim
            Dim strVerticalityX As String = Me.cboVerticalityX.Text
            Dim strVerticalityY As String = Me.cboVerticalityY.Text
            Dim strOffsetX As String = Me.txtOffsetX.Text.Trim
            Dim strOffsetY As String = Me.txtOffsetY.Text.Trim
            Dim strTerminationComment As String = Me.txtTerminationComment.Text.Trim
            Dim strComment As String = Me.txtComment.Text.Trim
            Dim strHammerDrop As String = Me.cboHammerDrop.Text
            Dim strDrivenLength As String = Me.txtDrivenLength.Text.Trim
            ' The total drop count is always sent as the fixed value "500", whatever the operator
            ' entered.
            Dim strTotalDropCount As String = "500"
            Dim strDepthToTopOfSoil As String = Me.txtDepthToTopOfSoil.Text.Trim

            Dim strArr() As String
            ' CRLF is listed before LF so a Windows line break counts as one separator rather than
            ' leaving a stray carriage return.
            Dim delimStr As String() = New String() {vbCrLf, vbLf}
            strArr = strTerminationComment.Split(delimStr, StringSplitOptions.None)
            strTerminationComment = ""
            ' Joins the lines with "|" and puts none after the last line; for example "Hard
            ' driving" CRLF "Refusal" becomes "Hard driving|Refusal".
            For i As Integer = 0 To strArr.Length - 1
                Dim item As String = strArr(i)
                If i = strArr.Length - 1 Then
                    strTerminationComment = strTerminationComment & item
                Else
                    strTerminationComment = strTerminationComment & item & "|"
                End If
            Next

            ' Fields are checked in screen order, and only the first missing one is reported and
            ' focused before the method exits without saving.
            If Me.cboHammerDrop.SelectedIndex = 0 Then
                clsGeneralMethods.ShowMsg("Please select Hammer Drop")
                Me.cboHammerDrop.Focus()
                Exit Sub
            End If

            If strFinalSet.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Final Set")
                ' Final Set is worked out from the per-10-blows entry, so focus goes to the box
                ' the operator actually edits.
                Me.txtFinalSetPer10Blows.Focus()
                Exit Sub
            End If

            If Me.cboVerticalityX.SelectedIndex = 0 Then
                clsGeneralMethods.ShowMsg("Please select Verticality X")
                Me.cboVerticalityX.Focus()
                Exit Sub
            End If

            If Me.cboVerticalityY.SelectedIndex = 0 Then
                clsGeneralMethods.ShowMsg("Please select Verticality Y")
                Me.cboVerticalityY.Focus()
                Exit Sub
            End If

            If strOffsetX.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Offset X")
                Me.txtOffsetX.Focus()
                Exit Sub
            End If

            If strOffsetY.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Offset Y")
                Me.txtOffsetY.Focus()
                Exit Sub
            End If
            If strDrivenLength.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please enter Driven Length")
                Me.txtDrivenLength.Focus()
                Exit Sub
            End If
            If strDepthToTopOfSoil.Length = 0 Then
                clsGeneralMethods.ShowMsg("Please wnter Depth To Top Of Soil Plug")
                Me.txtDepthToTopOfSoil.Focus()
                Exit Sub
            End If

            ' Values are passed as text from the controls; any conversion to column types is left
            ' to the database update.
            Dim params As New List(Of SqlClient.SqlParameter)
            ' The re-drive is saved against the original pile number with the "-RD" suffix added.
            params.Add(New SqlClient.SqlParameter("@PileNumber", m_strPileNo & "-RD"))
            params.Add(New SqlClient.SqlParameter("@FinalSetPer10Blows", strFinalSetPer10Blows))
            params.Add(New SqlClient.SqlParameter("@FinalSet", strFinalSet))
            params.Add(New SqlClient.SqlParameter("@VerticalityX", strVerticalityX))
            params.Add(New SqlClient.SqlParameter("@VerticalityY", strVerticalityY))
            params.Add(New SqlClient.SqlParameter("@PipeOffsetX", strOffsetX))
            params.Add(New SqlClient.SqlParameter("@PipeOffsetY", strOffsetY))
            params.Add(New SqlClient.SqlParameter("@HammerDrop", strHammerDrop))
            params.Add(New SqlClient.SqlParameter("@DrivenLength", strDrivenLength))
            params.Add(New SqlClient.SqlParameter("@DepthToTopOfSoil", strDepthToTopOfSoil))
            params.Add(New SqlClient.SqlParameter("@TotalDropCount", strTotalDropCount))
            params.Add(New SqlClient.SqlParameter("@TerminationComment", strTerminationComment))
            params.Add(New SqlClient.SqlParameter("@Comment", strComment))
            ' Marks the record as completed, which is what separates a saved re-drive from the
            ' draft that Close deletes.
            params.Add(New SqlClient.SqlParameter("@IsCompleted", True))
            params.Add(New SqlClient.SqlParameter("@PipeLength", Me.txtPipeLength.Text.Trim))
            params.Add(New SqlClient.SqlParameter("@RigPlantNumber", m_strRigNo))
            params.Add(New SqlClient.SqlParameter("@PlatformRL", m_strPlatformRL))
            params.Add(New SqlClient.SqlParameter("@OperatorName", g_strLogonFullName))
            params.Add(New SqlClient.SqlParameter("@Signature", m_strSignature))
            clsDBPileInstallationRecord.Update(m_currInstallRecordID, params.ToArray)

            ' Raises the shared modified flag before closing so the caller can tell that data
            ' changed.
            clsGeneralMethods.SetDataMofified(True)
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Return
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works out whether the pile needs backfilling or cleaning out from the pile schedule and the
    ''' given depth to the soil plug. It only shows a message and changes no data.
    ''' </summary>
    Private Sub CheckPileCleanOutBackfill(ByVal decDepthToSoilPlug As Decimal)
        Dim strTensionPlugRequired As String
        Dim decPileCutOffLevel As Decimal
        Dim decTensionPlugLength As Decimal
        Dim decPilingPlatformLevel As Decimal
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@PileNumber", m_strPileNo)
        Dim dt As DataTable = clsDBPileSchedule.GetDataTable(params)

        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            ' Only the first schedule row is read, and a DBNull in any of these columns throws
            ' because nothing here catches it.
            strTensionPlugRequired = dr("TensionPlugRequired")
            decPileCutOffLevel = dr("PileCutOffLevel")
            decTensionPlugLength = dr("TensionPlugLength")
            decPilingPlatformLevel = dr("PilingPlatformLevel")
            If strTensionPlugRequired.ToUpper = "YES" Then
                ' Example: cut-off 10.0, plug length 3.0, platform 12.0 and depth 4.0 give (10.0 -
                ' 3.0) - (12.0 - 4.0) = -1.0, which is 0 or less, so the pile is backfilled.
                Dim decCleanOutDifference As Decimal = (decPileCutOffLevel - decTensionPlugLength) - (decPilingPlatformLevel - decDepthToSoilPlug)
                If decCleanOutDifference <= 0 Then
                    clsGeneralMethods.ShowMsg("This Pile needs to be backfilled. Please go to Backfill section")
                Else
                    clsGeneralMethods.ShowMsg("This Pile needs to be cleaned out. Please go to Clean Out section")
                End If
            Else
                ' When no tension plug is required, the answer is always backfill, whatever the
                ' depth.
                clsGeneralMethods.ShowMsg("This Pile needs to be backfilled. Please go to Backfill section")
            End If
            dr = Nothing
        Else
            clsGeneralMethods.ShowMsg("There is no record of this Pile in the Pile Schedule")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If clsGeneralMethods.ShowMsg("Are you sure you want to Save and Close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            SavePileInstallationRecord(True)
        End If
    End Sub

    ''' <summary>
    ''' Save stays disabled until every text box in the current-drive group has text and every combo
    ''' there is past index 0. Only direct children of gbCurrFinalDrive are checked.
    ''' </summary>
    Private Sub CheckHasData()
        For Each ctrl As Control In gbCurrFinalDrive.Controls
            ' The type comparison is exact, so controls that only derive from TextBox or ComboBox
            ' are skipped by the check.
            If ctrl.GetType() = GetType(TextBox) Then
                Dim txt As TextBox = ctrl
                ' The comment box is the only optional field.
                If txt.Text.Trim.Length <= 0 And txt IsNot txtComment Then
                    ' When the soil plug cannot be reached, the depth box may be empty without
                    ' blocking Save.
                    If chkCannotReach.Checked And txt Is txtDepthToTopOfSoil Then

                    Else
                        btnSave.Enabled = False
                        Exit Sub
                    End If
                End If
            ElseIf ctrl.GetType() = GetType(ComboBox) Then
                Dim cbo As ComboBox = ctrl
                If cbo.SelectedIndex = 0 Then
                    btnSave.Enabled = False
                    Exit Sub
                End If
            End If
        Next
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Each of these change handlers only re-evaluates the Save button through CheckHasData.
    ''' </summary>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub txtComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.Click
        ' The alpha keypad edits a copy; the text box changes only when the keypad returns OK.
        Using frm As New frmKeypadAlpha("Enter Comments:")
            frm.Value = txtComment.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtComment.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub cboHammerDrop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHammerDrop.SelectedIndexChanged
        CheckHasData()
    End Sub

    Private Sub cboFinalSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboVerticality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVerticalityX.SelectedIndexChanged, cboVerticalityY.SelectedIndexChanged
        CheckHasData()
    End Sub

    Private Sub cboOffsetX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboOffsetY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboDrivenLengthPre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboDrivenLengthSuf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboDepthSoilPre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    Private Sub cboDepthSoilSuf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    ''' <summary>
    ''' One pair of fonts is shared by all three combos: the large font is used while a list is
    ''' open, for touch selection, and the small one once it closes.
    ''' </summary>
    Private ReadOnly m_fntDropDownOpen As New Font("Microsoft Sans Serif", 30)
    Private ReadOnly m_fntDropDownClosed As New Font("Microsoft Sans Serif", 12)

    ''' <summary>
    ''' The fonts belong to the form, so they are released when the form is disposed.
    ''' </summary>
    Private Sub frmTabletFinalReDrive_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        m_fntDropDownOpen.Dispose()
        m_fntDropDownClosed.Dispose()
    End Sub

    Private Sub cboDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHammerDrop.DropDown, cboVerticalityX.DropDown, cboVerticalityY.DropDown
        Dim cbo As ComboBox = CType(sender, ComboBox)
        cbo.Font = m_fntDropDownOpen
    End Sub

    Private Sub cboDropDownClosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHammerDrop.DropDownClosed, cboVerticalityX.DropDownClosed, cboVerticalityY.DropDownClosed
        Dim cbo As ComboBox = CType(sender, ComboBox)
        cbo.Font = m_fntDropDownClosed
    End Sub

    ''' <summary>
    ''' Whichever of these boxes is clicked, the keypad opens with txtDrivenLength's value and the
    ''' result goes into txtDrivenLength. The "Last" boxes are read-only in effect.
    ''' </summary>
    Private Sub txtDrivenLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDrivenLength.Click, txtLastDrivenLength.Click, txtLastPipeLength.Click, _
                txtLastOffSetY.Click, txtLastOffSetX.Click, txtLastVerticalityX.Click, txtLastFinalSetPer10Blows.Click, _
                txtLastFinalSet.Click, txtLastHammerDrop.Click, txtLastVerticalityY.Click, txtFinalSet.Click
' Answering No to a warning jumps back here, and leaving the Using block this way disposes the
' keypad before a new one opens.
ShowKeypadDecimal:
        Using frm As New frmKeypadNumeric("Enter Driven Length:", txtDrivenLength.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' A value above the pipe length can be kept after confirmation, and then the
                    ' check against the last drive is skipped.
                    If frm.Value > m_decPipeLength Then
                        If clsGeneralMethods.ShowMsg("Warning!" + ControlChars.NewLine + ControlChars.NewLine + "- Driven length cannot be greater than Pipe length" + ControlChars.NewLine + ControlChars.NewLine + "Do you want to continue?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            GoTo ShowKeypadDecimal
                        End If

                        ' "N3" formats with three decimals and the culture's group separators, for
                        ' example 1234.5 becomes "1,234.500" in an English culture.
                        txtDrivenLength.Text = frm.Value.ToString("N3")
                        CheckHasData()
                        ' Moves the operator straight on to the next reading in the sequence.
                        txtDepthToTopOfSoil.Focus()
                    Else
                        ' When the last driven length is blank or not a number, this check is
                        ' skipped and the new value is written.
                        Dim decLastDrivenLength As Decimal
                        ' Example: a last driven length of 20.500 and a new entry of 20.000
                        ' prompts the warning, while 21.000 is accepted without asking.
                        If Decimal.TryParse(txtLastDrivenLength.Text, decLastDrivenLength) AndAlso frm.Value <= decLastDrivenLength Then
                            If clsGeneralMethods.ShowMsg("Warning!" + ControlChars.NewLine + ControlChars.NewLine + "- Driven length must be greater than the last drive." + ControlChars.NewLine + ControlChars.NewLine + "Do you want to continue?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                                GoTo ShowKeypadDecimal
                            End If
                        End If

                        txtDrivenLength.Text = frm.Value.ToString("N3")

                        CheckHasData()
                        txtDepthToTopOfSoil.Focus()
                    End If

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Clicking the previous depth box also opens this editor, but the result is always written to
    ''' the current depth box.
    ''' </summary>
    Private Sub txtDepthToTopOfSoil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepthToTopOfSoil.Click, txtLastDepthToTopOfSpoil.Click
ShowKeypadDecimalDD:
        Using frm As New frmKeypadNumeric("Enter Driven Length:", txtDepthToTopOfSoil.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' Checks the depth against the same computed pipe length as the driven length,
                    ' and allows it after confirmation.
                    If frm.Value > m_decPipeLength Then
                        If clsGeneralMethods.ShowMsg("Warning!" + ControlChars.NewLine + ControlChars.NewLine + "- Depth to top of soil plug cannot be greater than Pipe length." + ControlChars.NewLine + ControlChars.NewLine + "Do you want to continue?", "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            GoTo ShowKeypadDecimalDD
                        End If
                        txtDepthToTopOfSoil.Text = frm.Value.ToString("N3")
                        CheckHasData()
                        txtTerminationComment.Focus()
                    Else
                        ' A depth within the installed pipe length is kept without asking.
                        txtDepthToTopOfSoil.Text = frm.Value.ToString("N3")
                        CheckHasData()
                        txtTerminationComment.Focus()
                    End If


                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Colours Save green only while it is enabled, giving a visible cue that all required readings
    ''' are present.
    ''' </summary>
    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        If btnSave.Enabled Then
            btnSave.BackColor = Color.Green
        Else
            btnSave.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub chkCannotReach_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCannotReach.CheckedChanged
        If chkCannotReach.Checked Then
            txtDepthToTopOfSoil.Enabled = False
            txtDepthToTopOfSoil.BackColor = SystemColors.Control
            ' The implicit conversion stores "0", so the depth still passes the save check's empty
            ' test while the box is disabled.
            txtDepthToTopOfSoil.Text = 0
        Else
            ' Unchecking re-enables the box but keeps the "0" until the operator enters a new
            ' depth.
            txtDepthToTopOfSoil.Enabled = True
            txtDepthToTopOfSoil.BackColor = SystemColors.Window
        End If
        CheckHasData()

    End Sub

    Private Sub txtFinalSetPer10Blows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFinalSetPer10Blows.Click
        ' The extra False argument is passed the same way as in the offset keypads.
        Using frm As New frmKeypadNumeric("Enter Final Set per 10 blows:", txtFinalSetPer10Blows.Text, False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    Dim decFinalSetPer10Blows As Decimal = frm.Value
                    ' The raw value is stored in the per-10-blows box and Final Set is derived
                    ' from it, so Final Set is never typed in directly.
                    txtFinalSetPer10Blows.Text = decFinalSetPer10Blows
                    If decFinalSetPer10Blows <> 0 Then
                        ' The final set is 25 divided by the set per blow, rounded to a whole
                        ' number. Decimal rounding goes to the even number by default, so 20 per
                        ' 10 blows gives 25 / 2 = 12.5, which becomes 12.
                        txtFinalSet.Text = Math.Round(25 / (decFinalSetPer10Blows / 10), 0)
                    Else
                        ' A zero entry would divide by zero, so Final Set is set to 0 instead.
                        txtFinalSet.Text = 0

                    End If
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            End If
        End Using

    End Sub

    ''' <summary>
    ''' Passing True opens the previous drive's comment in the dialog; the result changes only this
    ''' display box and is never saved.
    ''' </summary>
    Private Sub txtLastTerminationComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastTerminationComment.Click
        Dim strTerminationComment As String = txtLastTerminationComment.Text.Trim
        Using frm As New frmTabletTerminationComment(strTerminationComment, True)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    txtLastTerminationComment.Text = frm.TerminationComments
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub txtTerminationComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTerminationComment.Click
        Dim strTerminationComment As String = txtTerminationComment.Text.Trim
        ' The edited comment keeps its line breaks here; SavePileInstallationRecord later joins
        ' them with "|".
        Using frm As New frmTabletTerminationComment(strTerminationComment, False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    txtTerminationComment.Text = frm.TerminationComments
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub txtOffsetX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOffsetX.Click
        Using frm As New frmKeypadNumeric("Enter Pile OffSet X:", txtOffsetX.Text, False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    ' The keypad value is stored as text as returned, without the three-decimal
                    ' formatting used for the lengths.
                    txtOffsetX.Text = frm.Value
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub txtOffsetY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOffsetY.Click
        Using frm As New frmKeypadNumeric("Enter Pile OffSet Y:", txtOffsetY.Text, False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    txtOffsetY.Text = frm.Value
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub
#End Region

End Class

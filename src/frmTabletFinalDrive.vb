Public Class frmTabletFinalDrive

#Region "Variables"
    Private m_pipeNo As String = "" 'The pipe number
    Private m_pileNo As String = ""
    Private m_installRecordID As Guid = Guid.Empty 'The pipe install record ID
    ''' <summary>
    ''' This stays 0 until PopulateForm sets it. It is the upper limit for driven length and soil
    ''' plug depth.
    ''' </summary>
    Private m_decPipeLength As Decimal = Nothing 'The record's pipe length
    Private m_strRigNo As String = ""
    Private m_strPlatformRL As String = ""
    Private m_blnReDrive As Boolean = False
    Private m_blnEditMode As Boolean = False
#End Region

    ''' <summary>
    ''' Hides or relabels controls for the configured version. CheckHasData exempts the boxes hidden
    ''' here: the temporary compression, and the soil depth through "Can't Reach".
    ''' </summary>
    Private Sub DPSLayoutVersioning()
        Select Case g_DPSConfiguration.DPSVersionID
            Case DPSVersionType.GroundBase_White
                Me.lblTempCompression.Visible = False
                Me.txtTempCompression.Visible = False
            Case DPSVersionType.DeepWater_Orange

                Me.lblPipeLengthLabel.Text = "Total Pitched Length:"

                Me.lblDepthToTopOfSoildLabel.Visible = False
                Me.txtDepthToTopOfSoil.Visible = False
                Me.chkCannotReach.Visible = False

                Me.lblBelowPlatFormLabel.Text = "(mm)"

                Me.grbTerminationComment.Visible = False
                ' When termination comments are hidden, the general comment box takes the full
                ' width of the group.
                Me.grbComment.Width = Me.gbFinalDrive.Width
        End Select

        Me.WindowState = FormWindowState.Maximized
    End Sub

#Region "Load Data to form"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="strPipeNo">
    ''' The pipe number
    ''' </param>
    ''' <param name="installRecordID">
    ''' The GUID of the pipe installation obtained from query process.
    ''' This GUID is passed for keeping track of 
    ''' which record being dealing with.
    ''' </param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strPipeNo As String, ByVal strPileNo As String, ByVal installRecordID As Guid, ByVal strRigNo As String, ByVal strPlatformRL As String, ByVal blnEditMode As Boolean)
        InitializeComponent()
        m_pipeNo = strPipeNo
        m_pileNo = strPileNo
        m_installRecordID = installRecordID
        m_strRigNo = strRigNo
        m_strPlatformRL = strPlatformRL
        m_blnEditMode = blnEditMode
    End Sub

    ''' <summary>
    ''' This overload never sets edit mode, so Close from a re-drive form deletes the record.
    ''' </summary>
    Public Sub New(ByVal pipeNo As String, ByVal pileNo As String, ByVal installRecordID As Guid, ByVal blnReDrive As Boolean, strRigNo As String, strPlatformRL As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_pipeNo = pipeNo
        m_pileNo = pileNo
        m_installRecordID = installRecordID
        m_blnReDrive = blnReDrive
        m_strRigNo = strRigNo
        m_strPlatformRL = strPlatformRL
    End Sub

    ''' <summary>
    ''' Event handler triggered when an item in the UltraExplorerBar is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Dim strTag As String = e.Item.Key
        Select Case strTag
            Case "Previous Page"
                ' Going back leaves the record in the database untouched.
                Me.DialogResult = DialogResult.Cancel
            Case "Close"
                Dim result As Boolean = False
                If m_blnEditMode = False Then
                    result = (ShowMsg("Are you sure you want to close this form? The current data will be lost.",
                                                                        "Confirm...",
                                                                        MessageBoxButtons.YesNo) = DialogResult.Yes)
                    If result Then
                        ' Outside edit mode, Close discards the record by deleting it. No is
                        ' returned so the caller can tell this apart from Cancel (record kept,
                        ' unsaved) and Yes (saved).
                        clsDBPileInstallationRecord.Delete(m_installRecordID)
                        clsGeneralMethods.SetDataMofified(True)
                        Me.DialogResult = DialogResult.No
                    End If
                Else
                    result = (ShowMsg("Are you sure you want to close this form?",
                    "Confirm...",
                    MessageBoxButtons.YesNo) = DialogResult.Yes)
                    If result Then
                        Me.DialogResult = DialogResult.No
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Load data to the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' This form is shown when the users have already installed a pipe and the form are 
    ''' shown for the first time. The form has been opened for this pipe from the past (not complete)
    ''' so it has data in the database already. 
    ''' So at the beginning, the form will check the database and see if there's any data associated with Pipe Installation Record ID.
    ''' Then the data from Database will be shown on the form.
    ''' </remarks>
    Private Sub frmTabletFinalDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Layout changes run before PopulateForm, so version-specific labels are already in place
        ' when values and messages use them.
        DPSLayoutVersioning()

        ' The configured logo path replaces the designer image when the form loads.
        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblUserName.Text = g_strLogonShortName
        ' Starting on the placeholder keeps Save disabled until a real value is chosen.
        ' PopulateForm may replace it with the stored text.
        Me.cboHammerDrop.SelectedIndex = 0
        Me.cboVerticalityX.SelectedIndex = 0
        Me.cboVerticalityY.SelectedIndex = 0
        ' A re-drive locks the input groups and relabels Save. Saving still runs the same checks
        ' on the values already shown.
        If m_blnReDrive Then
            Me.btnSave.Text = "OK TO RE-DRIVE"
            Me.grbComment.Enabled = False
            Me.gbFinalDrive.Enabled = False
        End If
        PopulateForm()
        CheckHasData()
    End Sub

    ''' <summary>
    ''' Populate the item's data on the form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateForm()
        Dim dtInstallRecord As DataTable = clsDBPileInstallationRecord.GetDataTable(
                                                            New SqlClient.SqlParameter() _
                                                              {New SqlClient.SqlParameter("@PipeRecordID", m_installRecordID)})

        'The data are processed. The form is being reviewed and maybe some changes are applied. So populate the data before show the form.

        If dtInstallRecord.Rows.Count > 0 Then
            Dim row_dtInstallRecord As DataRow = dtInstallRecord.Rows(0)

            txtFinalSetPer10Blows.Text = row_dtInstallRecord.Item("FinalSetPer10Blows") & ""
            txtFinalSet.Text = row_dtInstallRecord.Item("FinalSet") & ""
            cboVerticalityX.Text = row_dtInstallRecord.Item("VerticalityX") & ""
            cboVerticalityY.Text = row_dtInstallRecord.Item("VerticalityY") & ""
            txtOffsetX.Text = row_dtInstallRecord.Item("PipeOffsetX") & ""
            txtOffsetY.Text = row_dtInstallRecord.Item("PipeOffsetY") & ""
            txtComment.Text = row_dtInstallRecord.Item("Comment") & ""
            Dim terminationCommens As String = row_dtInstallRecord.Item("TerminationComment") & ""
            terminationCommens = terminationCommens.Replace("|", vbNewLine)
            txtTerminationComment.Text = terminationCommens

            cboHammerDrop.Text = row_dtInstallRecord.Item("HammerDrop") & ""
            txtDrivenLength.Text = row_dtInstallRecord.Item("DrivenLength") & ""
            Dim strDepthToTopOfSoil As String = row_dtInstallRecord.Item("DepthToTopOfSoil") & ""
            txtDepthToTopOfSoil.Text = strDepthToTopOfSoil

            ' Only an exact "0" or an empty value counts as "can't reach". A stored "0.000" leaves
            ' the box unchecked. Checking it fires CheckedChanged, which disables the text box and
            ' sets it to 0.
            If strDepthToTopOfSoil = "0" Or strDepthToTopOfSoil.Length = 0 Then
                chkCannotReach.Checked = True
            Else
                chkCannotReach.Checked = False
            End If

            txtTempCompression.Text = row_dtInstallRecord.Item("TempCompression") & ""

            'VERSIONING
            Select Case g_DPSConfiguration.DPSVersionID
                ' This version computes the length from the pipe register and extensions. The
                ' other reads the pitched lengths from this record.
                Case DPSVersionType.GroundBase_White
                    'Calculate and display PIPE length to user
                    Try
                        'Get Pipe Number of Original pipe
                        Dim dt_pileDriveICollection As DataTable = clsDBPileInstallationRecord.GetDataTable(
                                                       New SqlClient.SqlParameter() _
                                                         {New SqlClient.SqlParameter("@PileNumber", m_pileNo),
                                                          New SqlClient.SqlParameter("@IsOriginalPipe", True)})
                        Dim strOriginalPipeNo As String = ""
                        If dt_pileDriveICollection.Rows.Count > 0 Then
                            ' The length comes from the pile's original pipe, not from the pipe
                            ' being driven. If no pipe is flagged as original, this pipe's own
                            ' number is used.
                            strOriginalPipeNo = dt_pileDriveICollection.Rows(0).Item("PipeNumber") & ""
                        Else
                            strOriginalPipeNo = m_pipeNo
                        End If

                        Dim pipeLength As Decimal = Nothing
                        Dim dtPipes As DataTable = clsDBPipe.GetDataTable(
                                                            New SqlClient.SqlParameter() _
                                                            {New SqlClient.SqlParameter("@PipeNumber", strOriginalPipeNo)})

                        'Determine this is a Pipe from Pres.Inv or from Catch-up screen
                        If dtPipes.Rows.Count > 0 Then ' = pipe from Pres.Inv, then lookup length from Pipe Register table
                            ' If the pipe is not in the register, both m_decPipeLength and the
                            ' text box stay at 0.
                            Dim myRow As DataRow = dtPipes.Rows(0)
                            pipeLength = CDec(myRow.Item("Length"))

                            'Get length of all Extensions from Pipe Extension table
                            Dim dtExtensions As DataTable = clsDBPipeExtension.GetDataTable(
                                                            New SqlClient.SqlParameter() _
                                                            {New SqlClient.SqlParameter("@PileNumber", m_pileNo)})

                            Dim decTotalExtensionLength As Decimal = Nothing
                            For Each row As DataRow In dtExtensions.Rows
                                ' The total is the original pipe length plus every extension on
                                ' the pile. For example, 24 + 6 + 6 shows as 36.000. If any lookup
                                ' or conversion throws, the Catch only shows the message, and the
                                ' length keeps its earlier value.
                                decTotalExtensionLength += row.Item("Length")
                            Next

                            'Total Pipe length = pipe length + extensions length
                            m_decPipeLength = pipeLength + decTotalExtensionLength

                            'Assign to pipe length textbox
                            Me.txtPipeLength.Text = m_decPipeLength.ToString("N3")

                            myRow = Nothing
                        End If
                    Catch ex As Exception
                        ShowMsg(ex.Message, "Error")
                    End Try
                Case DPSVersionType.DeepWater_Orange
                    Dim length As Integer = 0
                    Dim length2 As Integer = 0
                    Dim length3 As Integer = 0
                    Dim sLength As String = row_dtInstallRecord.Item("PitchedLength") & ""
                    Dim sLength2 As String = row_dtInstallRecord.Item("PitchedLength2") & ""
                    Dim sLength3 As String = row_dtInstallRecord.Item("PitchedLength3") & ""
                    ' Each pitched length is added only when it is numeric, so blanks are skipped.
                    ' For example, 12.5, 10 and blank give 22.500. This adds to the field's
                    ' starting value, which relies on PopulateForm running once per form.
                    If IsNumeric(sLength) Then m_decPipeLength += Decimal.Parse(sLength)
                    If IsNumeric(sLength2) Then m_decPipeLength += Decimal.Parse(sLength2)
                    If IsNumeric(sLength3) Then m_decPipeLength += Decimal.Parse(sLength3)
                    'Assign to pipe length textbox
                    Me.txtPipeLength.Text = m_decPipeLength.ToString("N3")
            End Select
            row_dtInstallRecord = Nothing
        End If

        CheckHasData()
    End Sub

    ''' <summary>
    ''' The required fields are checked in screen order. The first missing one shows a message,
    ''' takes focus and stops the save. Depth to soil plug and temporary compression are not checked
    ''' here; CheckHasData covers those through the Save button's enabled state.
    ''' </summary>
    Private Sub SavePileInstallationRecord(ByVal isShowMsg As Boolean)
        Try

            Dim finalSetPer10Blows As String = Me.txtFinalSetPer10Blows.Text.Trim
            Dim finalSet As String = Me.txtFinalSet.Text.Trim
            ' Verticality and hammer drop are saved as the displayed item text, such as ">20", not
            ' as numbers.
            Dim verticalityX As String = Me.cboVerticalityX.Text
            Dim verticalityY As String = Me.cboVerticalityY.Text
            Dim offsetX As String = Me.txtOffsetX.Text
            Dim offsetY As String = Me.txtOffsetY.Text
            Dim comment As String = Me.txtComment.Text.Trim
            Dim terminationComment As String = Me.txtTerminationComment.Text.Trim
            Dim hammerDrop As String = Me.cboHammerDrop.Text
            Dim drivenLength As String = Me.txtDrivenLength.Text.Trim
            Dim totalDropCount As String = "500"
            Dim dtSoil As String = Me.txtDepthToTopOfSoil.Text.Trim
            'Save Temporary Compression
            Dim tempCompression As String = Me.txtTempCompression.Text.Trim

            ' Line breaks are stored as "|" and PopulateForm turns them back into line breaks. "A"
            ' CRLF "B" is saved as "A|B". vbNewLine comes before vbLf so a CRLF pair splits once,
            ' not twice. Any "|" typed by the user will read back as a line break.
            Dim delimStr As String() = {vbNewLine, vbLf}
            Dim enterStr As String() = terminationComment.Split(delimStr, StringSplitOptions.None)
            terminationComment = ""
            For i As Integer = 0 To enterStr.Length - 1 Step 1
                If i = enterStr.Length - 1 Then
                    terminationComment += enterStr(i)
                Else
                    terminationComment += enterStr(i) + "|"
                End If
            Next

            If cboHammerDrop.SelectedIndex = 0 Then
                ShowMsg("Please select Hammer Drop")
                cboHammerDrop.Focus()
                Exit Sub
            End If

            If finalSetPer10Blows.Length = 0 Then
                ShowMsg("Please enter Final Set")
                txtFinalSetPer10Blows.Focus()
                Exit Sub
            End If

            If cboVerticalityX.SelectedIndex = 0 Then
                ShowMsg("Please select Verticality X")
                cboVerticalityX.Focus()
                Exit Sub
            End If

            If cboVerticalityY.SelectedIndex = 0 Then
                ShowMsg("Please select Verticality Y")
                cboVerticalityY.Focus()
                Exit Sub
            End If

            If offsetX.Length = 0 Then
                ShowMsg("Please Enter Offset X")
                txtOffsetX.Focus()
                Exit Sub
            End If

            If offsetY.Length = 0 Then
                ShowMsg("Please Enter Offset Y")
                txtOffsetY.Focus()
                Exit Sub
            End If

            If drivenLength.Length = 0 Then
                ShowMsg("Please enter Driven Length")
                txtDrivenLength.Focus()
                Exit Sub
            End If

            Dim params As New List(Of System.Data.SqlClient.SqlParameter)
            params.Add(New SqlClient.SqlParameter("@FinalSetPer10Blows", finalSetPer10Blows))
            params.Add(New SqlClient.SqlParameter("@FinalSet", finalSet))
            params.Add(New SqlClient.SqlParameter("@VerticalityX", verticalityX))
            params.Add(New SqlClient.SqlParameter("@VerticalityY", verticalityY))
            params.Add(New SqlClient.SqlParameter("@PipeOffsetX", offsetX))
            params.Add(New SqlClient.SqlParameter("@PipeOffsetY", offsetY))
            params.Add(New SqlClient.SqlParameter("@HammerDrop", hammerDrop))
            params.Add(New SqlClient.SqlParameter("@DrivenLength", drivenLength))
            params.Add(New SqlClient.SqlParameter("@DepthToTopOfSoil", dtSoil))
            params.Add(New SqlClient.SqlParameter("@TotalDropCount", totalDropCount))
            ' Saving from here always marks the record as completed and active.
            params.Add(New SqlClient.SqlParameter("@IsCompleted", True))
            params.Add(New SqlClient.SqlParameter("@PipeLength", Me.txtPipeLength.Text.Trim))
            params.Add(New SqlClient.SqlParameter("@RigPlantNumber", m_strRigNo))
            params.Add(New SqlClient.SqlParameter("@PlatformRL", m_strPlatformRL))
            params.Add(New SqlClient.SqlParameter("@TerminationComment", terminationComment))
            params.Add(New SqlClient.SqlParameter("@Comment", comment))
            params.Add(New SqlClient.SqlParameter("@OperatorName", g_strLogonFullName))
            params.Add(New SqlClient.SqlParameter("@TempCompression", tempCompression))
            params.Add(New SqlClient.SqlParameter("@IsActive", True))

            ' DialogResult is set only after Update returns. If anything throws, the message is
            ' shown and the form stays open with the user's input intact.
            clsDBPileInstallationRecord.Update(m_installRecordID, params.ToArray())
            SetDataMofified(True)
            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Catch ex As Exception
            ShowMsg(ex.Message)
        End Try
    End Sub
#End Region

#Region "Form controls event handler"

    ''' <summary>
    ''' Fires when user clicks the Save button on the form.
    ''' Save then close the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If ShowMsg("Are you sure you want to Save and Close this form?",
                                                "Confirm...",
                                                MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            Exit Sub
        End If
        SavePileInstallationRecord(True)
    End Sub

    ''' <summary>
    ''' This sub sets the enabled state of the save button.
    ''' All fields except next pile number must be filled before
    ''' the user can save.  If something has changed then
    ''' check if the save button should be enabled.
    ''' </summary>
    ''' <remarks>If any text box is blank disable the save button</remarks>
    Private Sub CheckHasData()

        'Can't Reach - if the flag is set, ignore the empty text box
        ' if a text box is blank disable the save button
        For Each ctrl As Control In Me.gbFinalDrive.Controls
            ' This is an exact type match over gbFinalDrive only, so the comment boxes and the
            ' check editor are not checked. Read-only and disabled boxes still count, so
            ' txtPipeLength and txtFinalSet must hold text.
            If ctrl.GetType Is GetType(TextBox) Then
                Dim txtbox As TextBox = CType(ctrl, TextBox)
                If txtbox.Text.Trim.Length <= 0 Then
                    ' This empty branch is the exemption: a blank soil depth is allowed while
                    ' "Can't Reach" is checked, and a blank temporary compression where the version
                    ' hides it.
                    If chkCannotReach.Checked And txtbox Is txtDepthToTopOfSoil Then
                    ElseIf g_DPSConfiguration.DPSVersionID = DPSVersionType.GroundBase_White And txtbox Is txtTempCompression Then
                    Else
                        Me.btnSave.Enabled = False
                        Exit Sub
                    End If
                End If
            ElseIf ctrl.GetType Is GetType(ComboBox) Then
                ' Index 0 is the "Select..." placeholder in every combo here.
                If CType(ctrl, ComboBox).SelectedIndex = 0 Then
                    Me.btnSave.Enabled = False
                    Exit Sub
                End If
            End If
        Next
        Me.btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires when the value in one of the textboxes changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckHasData()
    End Sub

    ''' <summary>
    ''' Fires when the value in one of the comboboxes changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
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

#Region "Keypad Event"

    ''' <summary>
    ''' Event handler triggered when a text is being entered into the comment textbox.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.Click
        ' The comment changes only when the keypad returns OK. Cancel keeps the old text.
        Using frmKeyPad As New frmKeypadAlpha("Enter Comments:")
            frmKeyPad.Value = txtComment.Text
            If frmKeyPad.ShowDialog() = DialogResult.OK Then
                Me.txtComment.Text = frmKeyPad.Value
            End If
        End Using
    End Sub

    Private Sub cboDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHammerDrop.DropDown, cboVerticalityX.DropDown, cboVerticalityY.DropDown
        Dim combo As ComboBox
        combo = sender
        ' The font is enlarged only while the list is open, to make touch selection easier. The
        ' handler below sets it back to 14.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30)
        combo.Font = fntLarge
    End Sub

    Private Sub cboDropDownClosed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHammerDrop.DropDownClosed, cboVerticalityX.DropDownClosed, cboVerticalityY.DropDownClosed
        Dim combo As ComboBox
        combo = sender
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 14)
        combo.Font = fntNormal
    End Sub

    'Raise numeric keypad to enter "Driven Length"
    Private Sub txtDrivenLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDrivenLength.Click
        Do
            Using frmKeyPad As New frmKeypadNumeric("Enter Driven Length:", txtDrivenLength.Text)

                If frmKeyPad.ShowDialog() = DialogResult.OK Then
                    Try
                        'If entered number is > than the pipe's length, ask user to reenter
                        If frmKeyPad.Value > m_decPipeLength Then
                            ' The label text is used so the message names "Pipe Length" or "Total
                            ' Pitched Length", whichever this version shows.
                            ShowMsg("Driven length cannot be greater than " & Me.lblPipeLengthLabel.Text.Replace(":", ""))
                            Continue Do
                        End If
                        ' Stored and shown with three decimals. For example, 12.5 becomes 12.500.
                        Me.txtDrivenLength.Text = frmKeyPad.Value.ToString("N3")
                        CheckHasData()
                        ' Focus moves on to the next field in entry order.
                        Me.txtDepthToTopOfSoil.Focus()

                    Catch ex As Exception
                        ShowMsg(ex.Message)
                    End Try

                End If
            End Using
            ' The loop ends on Cancel or on an accepted value. Only a rejected value goes round
            ' again.
            Exit Do
        Loop

    End Sub

    'Raise numeric keypad to enter "Final Set per 10 blows"
    Private Sub txtFinalSetPer10Blows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFinalSetPer10Blows.Click
        Using frmKeyPad As New frmKeypadNumeric("Enter Final Set per 10 blows:", txtFinalSetPer10Blows.Text, False)

            If frmKeyPad.ShowDialog() = DialogResult.OK Then
                Try
                    Dim dec10Blows As Decimal = frmKeyPad.Value
                    ' The value is shown as entered, without the three-decimal formatting used for
                    ' lengths.
                    txtFinalSetPer10Blows.Text = dec10Blows
                    ' A zero entry goes to the Else branch, so zero is never used as a divisor.
                    If dec10Blows <> Nothing Then
                        ' Final set is blows per 25 mm, worked from mm per 10 blows. For example,
                        ' 40 mm per 10 blows is 4 mm per blow, and 25 / 4 = 6.25, which shows as
                        ' 6. Math.Round rounds halves to even, so 100 mm per 10 blows gives 2.5,
                        ' which shows as 2.
                        txtFinalSet.Text = Math.Round((25 / (dec10Blows / 10)), 0)
                    Else
                        txtFinalSet.Text = 0
                    End If

                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try

            End If
        End Using

    End Sub

    'Raise numeric keypad to enter "Depth To Top Of Soil Plug"
    Private Sub txtDepthToTopOfSoil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepthToTopOfSoil.Click
        Do
            Using frmKeyPad As New frmKeypadNumeric("Enter Depth To Top Of Soil Plug:", txtDepthToTopOfSoil.Text)

                If frmKeyPad.ShowDialog() = DialogResult.OK Then
                    Try
                        'If entered number is > than the pipe's length, ask user to reenter
                        If frmKeyPad.Value > m_decPipeLength Then
                            ShowMsg("Depth to top of soil plug cannot be greater than Pipe length")
                            Continue Do
                        End If
                        Me.txtDepthToTopOfSoil.Text = frmKeyPad.Value.ToString("N3")
                        CheckHasData()
                        ' Focus moves on to the termination comments after the depth is accepted.
                        Me.txtTerminationComment.Focus()

                    Catch ex As Exception
                        ShowMsg(ex.Message)
                    End Try
                End If
            End Using
            Exit Do
        Loop

    End Sub

    'Raise numeric keypad to enter "Temporary Compression"
    Private Sub txtTempCompression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempCompression.Click
        Using frmKeyPad As New frmKeypadNumeric("Enter Temporary Compression:", txtTempCompression.Text, True)

            If frmKeyPad.ShowDialog() = DialogResult.OK Then
                Try
                    txtTempCompression.Text = frmKeyPad.Value
                    CheckHasData()
                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

#End Region

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged

        ' Green marks a save that is ready; the control colour marks one that is blocked.
        If btnSave.Enabled = True Then
            btnSave.BackColor = Color.Green
        Else
            btnSave.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub chkCannotReach_CheckedChanged(sender As Object, e As EventArgs) Handles chkCannotReach.CheckedChanged

        ' When checked, the depth is forced to "0", which is the same value PopulateForm reads
        ' back as "can't reach". Unchecking re-enables the box but keeps the 0.
        If chkCannotReach.Checked Then
            'Change properties of text box DepthToTopOfSoil
            txtDepthToTopOfSoil.Enabled = False
            txtDepthToTopOfSoil.BackColor = SystemColors.Control

            'Assign zero value to text box DepthToTopOfSoil
            txtDepthToTopOfSoil.Text = 0
        Else
            'Change properties of textbox DepthToTopOfSoil
            txtDepthToTopOfSoil.Enabled = True
            txtDepthToTopOfSoil.BackColor = SystemColors.Window
        End If

        CheckHasData()

    End Sub

    Private Sub txtOffsetX_Click(sender As Object, e As EventArgs) Handles txtOffsetX.Click
        Using frmKeyPad As New frmKeypadNumeric("Enter Pile OffSet X:", txtOffsetX.Text, False)

            If frmKeyPad.ShowDialog() = DialogResult.OK Then
                Try
                    txtOffsetX.Text = frmKeyPad.Value
                    CheckHasData()
                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub txtOffsetY_Click(sender As Object, e As EventArgs) Handles txtOffsetY.Click
        Using frmKeyPad As New frmKeypadNumeric("Enter Pile OffSet Y:", txtOffsetY.Text, False)

            If frmKeyPad.ShowDialog() = DialogResult.OK Then
                Try
                    txtOffsetY.Text = frmKeyPad.Value
                    CheckHasData()
                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

    Private Sub txtTerminationComment_Click(sender As Object, e As EventArgs) Handles txtTerminationComment.Click
        Dim comments As String = Me.txtTerminationComment.Text.Trim

        ' The edited termination comments replace the box only on OK.
        Using frmKeyPad As New frmTabletTerminationComment(comments, False)

            If frmKeyPad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    Me.txtTerminationComment.Text = frmKeyPad.TerminationComments
                Catch ex As Exception
                    ShowMsg(ex.Message)
                End Try
            End If
        End Using
    End Sub

#End Region

End Class

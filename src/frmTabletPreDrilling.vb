''' <summary>
''' Records a pre-drilling entry for one pile on a tablet, either creating a new record or editing
''' one identified by a GUID. On load it applies the site layout, fills the rig list and pile
''' schedule defaults, and, when a GUID was passed, overwrites those defaults with the stored
''' record. Keypad dialogs edit the text boxes, and the Wet and Dry buttons act as a toggle whose
''' state is read back from their background colour. Saving checks the entries, asks for
''' confirmation, then inserts or updates through clsDBPreDrilling and flags the data as modified
''' before closing.
''' </summary>
Public Class frmTabletPreDrilling
    ''' <summary>
    ''' Nothing and New Guid are both Guid.Empty, which means a new record; any other value puts the
    ''' form in edit mode.
    ''' </summary>
    Private m_guidID As New Guid
    Private m_strPileNo As String = ""
    Private m_strPileArea As String = ""

    Private m_blnStart As Boolean = False
    Private m_blnFinish As Boolean = False
    Private m_blnStartTimeSelected As Boolean = False
    Private m_blnFinishTimeSelected As Boolean = False

    ''' <summary>
    ''' CoffsHarbour returns with the designer layout unchanged, and so does any version not named
    ''' in the Select.
    ''' </summary>
    Private Sub DPSLayoutVersioning()
        '' Modify the screen layout to adapt for the particular user site.
        Select Case g_DPSConfiguration.DPSVersionID
            Case DPSVersion.CoffsHarbour
                Return
            Case DPSVersion.Valtatia
                lblSoilTitle.Visible = False
                btnWet.BackColor = Color.Green
                btnDry.BackColor = SystemColors.Control
                btnDry.Visible = False
                btnWet.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Only the first returned row is used; with no row the controls keep the defaults set in Load.
    ''' Appending "" turns DBNull columns into empty strings.
    ''' </summary>
    Private Sub PopulateData()
        Dim LParams(0 To 0) As SqlClient.SqlParameter
        LParams(0) = New SqlClient.SqlParameter("@PreDrillingID", m_guidID)
        Dim dtbInfo As DataTable = DigitalPilingSystem.clsDBPreDrilling.GetDataTable(LParams)
        Dim strSoilCondition As String = ""
        ' Locked because the update on save sends no pile number, so an edit here would not be
        ' stored.
        txtPileNo.Enabled = False
        If (dtbInfo.Rows.Count > 0) Then
            Dim drInfo As DataRow = dtbInfo.Rows(0)
            txtPileNo.Text = drInfo("PileNumber") & ""
            cboRigNo.Text = drInfo("RigNo") & ""
            txtTargetDepth.Text = drInfo("TargetDepth") & ""
            txtActualDepth.Text = drInfo("ActualDepth") & ""
            txtAugerDiameter.Text = drInfo("AugerDiameter") & ""
            strSoilCondition = drInfo("Spoil") & ""
            drInfo = Nothing

            ' The comparison ignores case, and any other value, empty included, lights Dry.
            If (strSoilCondition.ToUpper = "WET") Then
                btnWet.BackColor = Color.Green
            Else
                btnDry.BackColor = Color.Green
            End If

        End If
    End Sub
    ''' <summary>
    ''' Edit or new-with-context entry point; the area is stored only on insert.
    ''' </summary>
    Public Sub New(ByVal guidID As System.Guid, ByVal strPileArea As String, ByVal strPileNo As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileArea = strPileArea
        m_strPileNo = strPileNo
    End Sub
    ''' <summary>
    ''' Leaves the GUID empty and the pile number and area as empty strings, so a save always
    ''' inserts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmTabletPreDrilling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs before the record is loaded. On Valtatia this presets Wet to green and hides both
        ' buttons, so saves from that site always record Wet.
        DPSLayoutVersioning()

        pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
        lblLocation.Text = g_strCurrentLocationName & " Site"
        lblUserName.Text = g_strLogonShortName

        tmrDrilling.Enabled = True

        txtPileNo.Text = m_strPileNo

        cboRigNo.DataSource = clsDBRigModel.LoadRigNo
        cboRigNo.DisplayMember = "RigNo"
        cboRigNo.ValueMember = "RigNo"
        ' Save treats index 0 as no rig chosen, so the user must pick a different entry before
        ' saving.
        cboRigNo.SelectedIndex = 0
        Dim strValue As String

        Dim LParams(0 To 0) As SqlClient.SqlParameter
        LParams(0) = New SqlClient.SqlParameter("@PileNumber", m_strPileNo)
        ' Schedule values for the pile become the starting target depth and auger size.
        Dim dtbInfo As DataTable = DigitalPilingSystem.clsDBPileSchedule.GetDataTable(LParams)
        If (dtbInfo.Rows.Count > 0) Then
            txtTargetDepth.Text = dtbInfo.Rows(0)("PredrillDepth") & ""
            strValue = (dtbInfo.Rows(0)("PileDiameter") & "")

            ' Matches the diameter text exactly, so "457" gives "450" while "457.0" gives
            ' "Unknown"; both "356" and "355.6" map to "350".
            Select Case strValue
                Case "356"
                    txtAugerDiameter.Text = "350"
                Case "355.6"
                    txtAugerDiameter.Text = "350"
                Case "457"
                    txtAugerDiameter.Text = "450"
                Case "610"
                    txtAugerDiameter.Text = "600"
                Case Else
                    txtAugerDiameter.Text = "Unknown"
            End Select
        End If

        ' Runs after the schedule defaults so that stored values replace them in edit mode.
        If (m_guidID <> Nothing) Then
            m_blnStartTimeSelected = True
            m_blnFinishTimeSelected = True
            PopulateData()
        Else
        End If
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Select Case e.Item.Key
            Case "Save & Close"
                Dim strPileNo As String = txtPileNo.Text.Trim
                Dim strRigNo As String = cboRigNo.Text.Trim
                Dim strTargetDepth As String = txtTargetDepth.Text.Trim
                Dim strActualDepth As String = txtActualDepth.Text.Trim
                Dim strAugerDiameter As String = txtAugerDiameter.Text.Trim
                Dim strSoilCondition As String = "Wet"
                ' Wet is tested first, so if both buttons were green the save would record Wet.
                If (btnWet.BackColor = Color.Green) Then
                    strSoilCondition = "Wet"
                Else
                    strSoilCondition = "Dry"
                End If

                If (cboRigNo.SelectedIndex = 0) Then
                    MsgBox("Please select Rig No")
                    Exit Sub
                End If

                If (strActualDepth.Length = 0) Then
                    MsgBox("Please enter Actual Depth")
                    Exit Sub
                End If

                ' Passes only when one button is green, which the Load path sets for existing
                ' records and the Valtatia layout presets.
                If (btnWet.BackColor <> Color.Green) And (btnDry.BackColor <> Color.Green) Then
                    MsgBox("Please select Soil Condition")
                    Exit Sub
                End If

                If clsGeneralMethods.ShowMsg("Are you sure you want to Save and Close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' New records get the current time for both date arguments and the pile area
                    ' passed to the constructor.
                    If (m_guidID = Nothing) Then
                        Dim guidLocationID As Guid = New Guid(g_strCurrentLocationID)
                        clsDBPreDrilling.Insert(guidLocationID, strPileNo, strRigNo, strTargetDepth, strActualDepth, strAugerDiameter, strSoilCondition, Date.Now, Date.Now, m_strPileArea, True)
                    Else
                        ' The update sends neither pile number nor pile area, so those keep their
                        ' stored values.
                        Dim LparamList As New List(Of SqlClient.SqlParameter)
                        LparamList.Add(New SqlClient.SqlParameter("@RigNo", strRigNo))
                        LparamList.Add(New SqlClient.SqlParameter("@TargetDepth", strTargetDepth))
                        LparamList.Add(New SqlClient.SqlParameter("@ActualDepth", strActualDepth))
                        LparamList.Add(New SqlClient.SqlParameter("@AugerDiameter", strAugerDiameter))
                        LparamList.Add(New SqlClient.SqlParameter("@Spoil", strSoilCondition))
                        LparamList.Add(New SqlClient.SqlParameter("@LocationID", g_strCurrentLocationID))
                        LparamList.Add(New SqlClient.SqlParameter("@ModifiedDate", Date.Now))

                        clsDBPreDrilling.Update(m_guidID, LparamList.ToArray)
                    End If
                    ' Raised before closing so other screens can tell the data changed.
                    clsGeneralMethods.SetDataMofified(True)
                    Me.Close()
                End If
            Case "Close"
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If
        End Select
    End Sub
    Private Sub txtPileNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPileNo.Click
        ' The dialog is disposed when the block ends; Cancel leaves the text as it was, and OK
        ' moves focus on, giving the order pile, rig, target depth, actual depth, auger diameter.
        Using frmKeypad As New frmKeypadAlpha("Enter Pile #:")
            frmKeypad.Value = txtPileNo.Text
            If (frmKeypad.ShowDialog = Windows.Forms.DialogResult.OK) Then
                txtPileNo.Text = frmKeypad.Value
                cboRigNo.Focus()
            End If
        End Using
    End Sub
    Private Sub dtpFinishTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtTargetDepth.Focus()
    End Sub
    Private Sub txtTargetDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTargetDepth.Click
        Using frmKeypad As New frmKeypadAlpha("Enter Target Depth:")
            frmKeypad.Value = txtTargetDepth.Text
            If (frmKeypad.ShowDialog = Windows.Forms.DialogResult.OK) Then
                txtTargetDepth.Text = frmKeypad.Value
                txtActualDepth.Focus()
            End If
        End Using
    End Sub
    Private Sub txtAugerDiameter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAugerDiameter.Click
        ' The numeric keypad takes its starting value in the constructor, and unlike the other
        ' fields focus is not moved after OK.
        Using frmKeypad As New frmKeypadNumeric("Enter Auger Diameter:", txtAugerDiameter.Text)
            If (frmKeypad.ShowDialog = Windows.Forms.DialogResult.OK) Then txtAugerDiameter.Text = frmKeypad.Value
        End Using
    End Sub
    Private Sub txtActualDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualDepth.Click
        Using frmKeypad As New frmKeypadNumeric("Enter Actual Depth:", txtActualDepth.Text)
            If (frmKeypad.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' N3 fixes three decimal places with group separators, so 12.5 is shown as 12.500.
                txtActualDepth.Text = frmKeypad.Value.ToString("N3")
                txtAugerDiameter.Focus()
            End If
        End Using
    End Sub
    Private Sub DropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRigNo.DropDown
        Dim cbo As ComboBox = sender
        ' Static makes one font object reused on every drop-down and shared by all instances of
        ' the form; the large size is set only while the list is open.
        Static fntLarge As New System.Drawing.Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub
    Private Sub DropDownClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRigNo.DropDownClosed
        Dim cbo As ComboBox = sender
        ' Restores the normal size when the list closes, again from a single shared font.
        Static fntNormal As New System.Drawing.Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub
    ''' <summary>
    ''' Setting one button green and the other to the default colour keeps exactly one choice shown,
    ''' which the save reads back.
    ''' </summary>
    Private Sub btnWet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWet.Click
        btnWet.BackColor = Color.Green
        btnDry.BackColor = SystemColors.Control
    End Sub

    Private Sub btnDry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDry.Click
        btnDry.BackColor = Color.Green
        btnWet.BackColor = SystemColors.Control
    End Sub
End Class

Imports System.Data.SqlClient
''' <summary>
''' The check list answered before a pile is driven. Next Page saves it, then goes on to the
''' sections (pitched-section version) or the final drive, or for a re-drive to the sign-off and
''' the final re-drive.
''' </summary>
Public Class frmTabletDrivingCheckList

    ''' <summary>
    ''' Holds whichever next form ShowNextPage creates; it is disposed once that dialog returns and
    ''' replaced on the next call.
    ''' </summary>
    Private m_form As Form
    Private m_strPipeNo As String = ""
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' Defaults to "No", so the re-drive constructor, which never sets it, leaves the Predrill
    ''' Complete box disabled on load.
    ''' </summary>
    Private m_strPredrillRequired As String = "No"
    ''' <summary>
    ''' Empty unless a rig is passed in; Next Page overwrites it with the combo's text before saving
    ''' and moving on.
    ''' </summary>
    Private m_strRigNo As String = ""
    Private m_strPlatformRL As String = ""
    ''' <summary>
    ''' The installation record being driven; for a re-drive, the new record and the last completed
    ''' one.
    ''' </summary>
    Private m_guidInstallID As Guid = Guid.Empty
    ''' <summary>
    ''' Set only by the re-drive constructor and used only by the final re-drive form.
    ''' </summary>
    Private m_guidLastInstallID As Guid = Guid.Empty
    ''' <summary>
    ''' Stays Empty until the first save inserts a row or PopulateForm reads a stored one; SaveData
    ''' uses it to choose Insert or Update, so pressing Next Page again after coming back updates
    ''' the same row instead of adding a second.
    ''' </summary>
    Private m_guidCheckListID As Guid = Guid.Empty
    Private m_blnReDrive As Boolean = False
    Private m_blnEditMode As Boolean = False

    ''' <summary>
    ''' Re-drive: installID is the record just made for it, lastInstallID the last completed drive.
    ''' </summary>
    Public Sub New(ByVal strPipeNo As String, ByVal strPileNo As String, ByVal installID As Guid, ByVal lastInstallID As Guid, _
                   ByVal strSelTime As String, ByVal strPlatformRL As String)
        InitializeComponent()
        ' The re-drive constructor leaves the rig empty and edit mode off, so the combo starts on
        ' "Select..." and Close deletes the new record.
        m_strPipeNo = strPipeNo
        m_strPileNo = strPileNo
        m_guidInstallID = installID
        m_guidLastInstallID = lastInstallID
        m_strPlatformRL = strPlatformRL
        m_blnReDrive = True
    End Sub

    ''' <summary>
    ''' A new pile, or with blnEditMode a driven pile re-opened from its history.
    ''' </summary>
    Public Sub New(ByVal strPipeNo As String, ByVal strPileNo As String, ByVal installID As Guid, ByVal strPredrillRequired As String, _
                   ByVal strRigNo As String, ByVal strPlatformRL As String, ByVal blnEditMode As Boolean)
        InitializeComponent()
        m_strPipeNo = strPipeNo
        m_strPileNo = strPileNo
        m_guidInstallID = installID
        m_strPredrillRequired = strPredrillRequired
        m_strRigNo = strRigNo
        m_strPlatformRL = strPlatformRL
        m_blnEditMode = blnEditMode
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Next Page"
                    ' Index 0 is the "Select..." row set in Load, so it means no rig has been
                    ' chosen.
                    If Me.cboRigNo.SelectedIndex = 0 Then
                        clsGeneralMethods.ShowMsg("Please Select Rig #.")
                        Me.cboRigNo.Focus()
                        Exit Select
                    End If

                    If Me.txtPlatformRL.Text.Trim.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Platform RL.")
                        Me.txtPlatformRL.Focus()
                        Exit Select
                    End If

                    ' The parse only checks the text and its result is discarded; the trimmed text
                    ' is what gets stored. For example "12.5" passes, while "abc" is refused here.
                    Try
                        Decimal.Parse(Me.txtPlatformRL.Text.Trim)
                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Platform RL.")
                        Me.txtPlatformRL.Focus()
                        Exit Select
                    End Try

                    ' The fields are refreshed from the controls first because ShowNextPage passes
                    ' these fields on to the next form.
                    m_strRigNo = Me.cboRigNo.Text
                    m_strPlatformRL = Me.txtPlatformRL.Text.Trim
                    ' The check list is saved before the next form opens, so it is kept even if
                    ' that form is cancelled; if SaveData throws, the outer Catch shows the
                    ' message and the next page never opens.
                    SaveData()
                    ShowNextPage()

                Case "Close"
                    ' In edit mode the record existed before this form opened, so closing only
                    ' cancels and keeps it.
                    If m_blnEditMode Then
                        If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        End If
                    ElseIf clsGeneralMethods.ShowMsg("Are you sure you want to close this form? The current data will be lost.", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' The record made for this drive is discarded with its check list.
                        clsDBPileInstallationRecord.Delete(m_guidInstallID)
                        ' Flags the change after the delete, as SaveData does after a save.
                        clsGeneralMethods.SetDataMofified(True)
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    End If
            End Select
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' OK goes back to the caller once the drive is saved. Previous Page on the next form returns
    ''' here; closing the final drive (which discards a new record) closes this form too.
    ''' </summary>
    Private Sub ShowNextPage()
        ' A re-drive needs a sign-off first; any answer other than Yes returns without opening the
        ' final re-drive, leaving this form open with its check list already saved.
        If m_blnReDrive Then
            Dim strSignature As String
            Using frm As New frmTabletReDriveSignOff
                If frm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Return
                strSignature = frm.Signature
            End Using
            ' The last completed drive's ID is passed before the new record's ID, along with the
            ' sign-off signature.
            m_form = New frmTabletFinalReDrive(m_strPipeNo, m_strPileNo, m_guidLastInstallID, m_guidInstallID, m_strRigNo, m_strPlatformRL, strSignature)
        ElseIf g_DPSConfiguration.DPSVersionID = eDPSVersion.Garviza Then
            m_form = New frmTabletSectionView(m_guidInstallID, m_strPileNo, m_strRigNo, m_strPlatformRL)
        Else
            m_form = New frmTabletFinalDrive(m_strPipeNo, m_strPileNo, m_guidInstallID, m_strRigNo, m_strPlatformRL, m_blnEditMode)
        End If

        ' OK or Yes from the next form closes this one with OK, and No closes it with Cancel; any
        ' other result, such as coming back through Previous Page, leaves this form open for edits
        ' and another Next Page.
        Select Case m_form.ShowDialog
            Case Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Yes
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Windows.Forms.DialogResult.No
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
        m_form.Dispose()
    End Sub

    Private Sub SaveData()
        ' First save for this form: the location comes from g_strCurrentLocationID and Now() fills
        ' both date arguments; the returned ID is kept so later saves update this row.
        If m_guidCheckListID = Guid.Empty Then
            m_guidCheckListID = clsDBPileCheckList.Insert(m_guidInstallID, New Guid(g_strCurrentLocationID), m_strPileNo, _
                                                          chkIpilerReady.Checked, chkPredrillComplete.Checked, chkOffsetsChecked.Checked, _
                                                          chkVerticalityChecked.Checked, chkCutOffLevelKnown.Checked, chkExclusionZone.Checked, _
                                                          chkClampInPlace.Checked, chkHelmetOK.Checked, chkDepthMarkOK.Checked, Now(), Now())
        Else
            ' The update opens its own connection and sends each answer as a named parameter with
            ' a fresh modified date; pile number, location and the first date are left as
            ' inserted.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                clsDBPileCheckList.Update(scConnection, m_guidCheckListID, _
                                          New SqlParameter("@IpilerReady", chkIpilerReady.Checked), _
                                          New SqlParameter("@PredrillComplete", chkPredrillComplete.Checked), _
                                          New SqlParameter("@OffsetsChecked", chkOffsetsChecked.Checked), _
                                          New SqlParameter("@VerticalityChecked", chkVerticalityChecked.Checked), _
                                          New SqlParameter("@CutOffLevelKnown", chkCutOffLevelKnown.Checked), _
                                          New SqlParameter("@ExclusionZone", chkExclusionZone.Checked), _
                                          New SqlParameter("@ClampInPlace", chkClampInPlace.Checked), _
                                          New SqlParameter("@HelmetOK", chkHelmetOK.Checked), _
                                          New SqlParameter("@DepthMarkOK", chkDepthMarkOK.Checked), _
                                          New SqlParameter("@ModifiedDate", Now()))
            End Using
        End If
        clsGeneralMethods.SetDataMofified(True)
    End Sub

    ''' <summary>
    ''' A re-opened pile shows the check list saved with its record.
    ''' </summary>
    Private Sub PopulateForm()
        ' The check list is looked up by the installation record's ID and only the first row is
        ' used; with no rows the boxes keep their defaults and the ID stays Empty, so the next
        ' save inserts.
        Dim dt As DataTable = clsDBPileCheckList.GetDataTable(New SqlParameter("@PipeRecordID", m_guidInstallID))
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            ' Keeping the stored ID makes SaveData update this row rather than insert another.
            m_guidCheckListID = CType(dr("PileCheckListID"), Guid)
            ' Each name must match both a column of the row and a check box called "chk" plus that
            ' name inside GroupBox1.
            For Each strColumn As String In New String() {"IpilerReady", "PredrillComplete", "OffsetsChecked", "VerticalityChecked", _
                                                          "CutOffLevelKnown", "ExclusionZone", "ClampInPlace", "HelmetOK", "DepthMarkOK"}
                ' A NULL answer shows unticked.
                CType(Me.GroupBox1.Controls("chk" & strColumn), CheckBox).Checked = (dr(strColumn) & "").ToString = "True"
            Next
        End If
    End Sub

    Private Sub frmTabletDrivingCheckList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            Me.txtPileNo.Text = m_strPileNo
            Me.txtPipeNo.Text = m_strPipeNo
            Me.txtPlatformRL.Text = m_strPlatformRL
            ' Index 0 is "Select..."; a rig passed in selects its own row.
            Me.cboRigNo.DataSource = clsDBRigModel.LoadRigNo()
            Me.cboRigNo.DisplayMember = "RigNo"
            Me.cboRigNo.ValueMember = "RigNo"
            Me.cboRigNo.SelectedIndex = 0
            If m_strRigNo.Length > 0 Then Me.cboRigNo.Text = m_strRigNo
            ' The comparison trims and upper-cases, so "yes" or " Yes " also enable the box; any
            ' other value, including the "No" default, disables it.
            Me.chkPredrillComplete.Enabled = (m_strPredrillRequired.Trim.ToUpper = "YES")
            ' Runs after the combo and predrill setup, so the stored answers overwrite the
            ' defaults, and a disabled predrill box can still show ticked.
            If m_blnEditMode Then PopulateForm()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub txtPlatformRL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtPlatformRL.Click
        ' The keypad opens with the current text and only OK replaces it; the value is not checked
        ' here but at Next Page.
        Using frmKeyPad As New frmKeypadNumeric("Enter Platform RL:", Me.txtPlatformRL.Text, True)
            If frmKeyPad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtPlatformRL.Text = frmKeyPad.Value
            End If
        End Using
    End Sub

    Private Sub cboRigNo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboRigNo.DropDown
        ' The Static fonts are created once per form and reused; the list is shown at 30 points
        ' while open and reset to 14 when it closes.
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        Me.cboRigNo.Font = fntLarge
    End Sub

    Private Sub cboRigNo_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cboRigNo.DropDownClosed
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        Me.cboRigNo.Font = fntNormal
    End Sub
End Class

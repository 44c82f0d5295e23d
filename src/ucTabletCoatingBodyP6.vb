''' <summary>
''' Shows and records one coating inspection step on a touch-screen user control. The step is
''' identified by the Guid passed to the constructor. On Load it puts the logged-on user's name on
''' the signature control and fills the fields from the first row that clsDBCoating.GetDataTable
''' returns for that id. Completing the signature raises Signed, which runs SaveData to write every
''' field back through clsDBCoating.Update. A failed save clears the signature so the operator must
''' sign again. The Yes/No check box pairs are kept opposite, and clicking a text box opens a modal
''' keypad dialog for input.
''' </summary>
Public Class ucTabletCoatingBodyP6
    Private m_form As Form
    ''' <summary>
    ''' Id of the coating record that is read and updated; the constructor replaces this default.
    ''' </summary>
    Private m_guidID As New Guid
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' Serialized signature last loaded or captured; btnReset_Click clears it.
    ''' </summary>
    Private m_strSignature As String

#Region "Popuate Form"

    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_guidID = guidID
        m_strPileNo = strPileNo
    End Sub

    Private Sub PopulateForm()
        Try
            ' Setting index 0 fires cboCorrectiveAction_SelectedIndexChanged, which copies that
            ' first item into txtCorrectiveAction unless it is "Other", so a record with no saved
            ' action still has a value to save.
            cboCorrectiveAction.SelectedIndex = 0
            Dim param(0) As SqlClient.SqlParameter
            param(0) = New SqlClient.SqlParameter("@CoatingID", m_guidID)
            Dim dt As DataTable = clsDBCoating.GetDataTable(param)
            ' With no matching row the controls keep their defaults and no message is shown.
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    txtActualDryThickness.Text = .Item("ActualFirmThickness") & ""
                    txtComment.Text = .Item("InspectionComment") & ""
                    ' These assignments convert the column values to Boolean; a DBNull here
                    ' throws, and the outer Catch reports it and leaves the later fields unfilled.
                    chkVisualYes.Checked = .Item("VisualCheck")

                    chkFinalCureYes.Checked = .Item("FinalCureCompleted")

                    ' A saved value that is not a list item is shown as "Other" with the raw text
                    ' in the now visible box. For example, a stored "Resanded" gives combo "Other"
                    ' and text "Resanded". A listed value is selected directly, and the change
                    ' handler copies it back into txtCorrectiveAction.
                    Dim strCorrAct As String = .Item("CorrectiveAction") & ""
                    If Not strCorrAct = "" Then
                        If Not cboCorrectiveAction.Items.Contains(strCorrAct) Then
                            cboCorrectiveAction.Text = "Other"
                            txtCorrectiveAction.Text = strCorrAct
                        Else
                            cboCorrectiveAction.Text = strCorrAct
                        End If
                    End If

                    txtComment.Text = .Item("InspectionComment") & ""
                    ' Errors while restoring the signature are swallowed so the fields already
                    ' loaded stay on screen.
                    Try
                        m_strSignature = .Item("OperatorSignature") & ""
                        InkSecureSignature1.Value = m_strSignature
                        InkSecureSignature1.SignatureComplete = True
                    Catch ex As Exception

                    End Try

                End With
            End If

        Catch ex As Exception
            ShowMsg(ex.Message)
        End Try
    End Sub

#End Region

#Region "Save"
    ''' <summary>
    ''' Reads every input control and builds nine named parameters, indices 0 to 8. It passes them
    ''' with m_guidID to clsDBCoating.Update. The corrective action comes from txtCorrectiveAction,
    ''' which the combo handler keeps in step with the list choice.
    ''' </summary>
    Public Sub SaveData()
        Try
            Dim strSpecifiedDryThickness As String = txtSpecifiedDryThickness.Text.Trim
            Dim strActualDryThickness As String = txtActualDryThickness.Text.Trim
            Dim strCorrAct As String = txtCorrectiveAction.Text.Trim

            Dim strInspectionComment As String = txtComment.Text.Trim
            m_strSignature = InkSecureSignature1.Value
            Dim param(8) As SqlClient.SqlParameter
            param(0) = New SqlClient.SqlParameter("@SpecifiedFirmThickness", strSpecifiedDryThickness)
            param(1) = New SqlClient.SqlParameter("@ActualFirmThickness", strActualDryThickness)
            param(2) = New SqlClient.SqlParameter("@VisualCheck", chkVisualYes.Checked)
            param(3) = New SqlClient.SqlParameter("@FinalCureCompleted", chkFinalCureYes.Checked)
            param(4) = New SqlClient.SqlParameter("@CorrectiveAction", strCorrAct)
            param(5) = New SqlClient.SqlParameter("@InspectionComment", strInspectionComment)
            param(6) = New SqlClient.SqlParameter("@OperatorSignature", m_strSignature)
            param(7) = New SqlClient.SqlParameter("@OperatorName", InkSecureSignature1.SignersName)
            ' The timestamp is taken at the moment of each save.
            param(8) = New SqlClient.SqlParameter("@CreatedDate", Date.Now)
            clsDBCoating.Update(m_guidID, param)
            ' Reached only when Update returns without throwing.
            SetDataMofified(True)
        Catch ex As Exception
            ShowMsg(ex.Message)
            ' Clearing the signature on failure means Signed must fire again to retry the save.
            btnReset_Click(Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "Form Event"

    Private Sub ucTabletCoatingBodyP6_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The signer name is set before any record is loaded; PopulateForm does not change it.
        InkSecureSignature1.SignersName = g_strLogonFullName
        If Not m_guidID = Nothing Then
            PopulateForm()
        End If
    End Sub


    ''' <summary>
    ''' Each completed signature saves at once; SaveData is also public for outside callers.
    ''' </summary>
    Private Sub InkSecureSignature1_Signed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InkSecureSignature1.Signed
        SaveData()
    End Sub


#End Region

#Region "Control Events"


    ''' <summary>
    ''' Each box mirrors its partner. The loop stops because setting Checked to its current value
    ''' raises no CheckedChanged: checking Yes clears No, whose handler sets Yes to True, which it
    ''' already is.
    ''' </summary>
    Private Sub chkVisualYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisualYes.CheckedChanged
        chkVisuaNo.Checked = Not chkVisualYes.Checked
    End Sub

    Private Sub chkVisuaNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisuaNo.CheckedChanged
        chkVisualYes.Checked = Not chkVisuaNo.Checked
    End Sub

    Private Sub chkFinalCureYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFinalCureYes.CheckedChanged
        chkFinalCureNo.Checked = Not chkFinalCureYes.Checked
    End Sub

    Private Sub chkFinalCureNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFinalCureNo.CheckedChanged
        chkFinalCureYes.Checked = Not chkFinalCureNo.Checked
    End Sub

    ''' <summary>
    ''' Enlarges the font while the list is open; the Static font is created once per control
    ''' instance and reused.
    ''' </summary>
    Private Sub cbo_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox = sender
        Static fntLarge As New Font("Microsoft Sans Serif", 30)
        cbo.Font = fntLarge
    End Sub

    ''' <summary>
    ''' Restores the normal size once the list closes.
    ''' </summary>
    Private Sub cbo_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox = sender
        Static fntNormal As New Font("Microsoft Sans Serif", 14)
        cbo.Font = fntNormal
    End Sub

    ''' <summary>
    ''' Clears the captured ink and the cached signature, then sets the signer name again after
    ''' Reset.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        InkSecureSignature1.Reset()
        m_strSignature = ""
        InkSecureSignature1.SignersName = g_strLogonFullName
    End Sub

    Private Sub cboCorrectiveAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCorrectiveAction.SelectedIndexChanged
        ' "Other" shows the free-text box for typing; any other choice is copied into it and the
        ' box is hidden.
        If cboCorrectiveAction.Text = "Other" Then
            txtCorrectiveAction.Visible = True
        Else
            ' SaveData reads the action only from txtCorrectiveAction.
            txtCorrectiveAction.Text = cboCorrectiveAction.Text
            txtCorrectiveAction.Visible = False
        End If
    End Sub

    Private Sub txtActualDryThickness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtActualDryThickness.Click
        Dim txt As TextBox = sender
        ' The numeric keypad receives the prompt and the current value; the text changes only when
        ' the dialog returns OK, so Cancel keeps the previous entry.
        Using frmKP As New frmKeypadNumeric("Enter Actual Dry Firm Thickness:", txt.Text)
            If frmKP.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt.Text = frmKP.Value
            End If
        End Using
    End Sub

    Private Sub txtCorrectiveAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrectiveAction.Click
        Dim txt As TextBox = sender
        ' Same pattern with the alphabetic keypad, whose starting value is assigned through Value
        ' before it is shown.
        Using frmKP As New frmKeypadAlpha("Enter Corrective Action:")
            frmKP.Value = txt.Text
            If frmKP.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt.Text = frmKP.Value
            End If
        End Using
    End Sub

    Private Sub txtComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.Click
        Dim txt As TextBox = sender
        ' Comments use the alphabetic keypad too, and the text is replaced only on OK.
        Using frmKP As New frmKeypadAlpha("Enter Comments:")
            frmKP.Value = txt.Text
            If frmKP.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt.Text = frmKP.Value
            End If
        End Using
    End Sub

#End Region

End Class

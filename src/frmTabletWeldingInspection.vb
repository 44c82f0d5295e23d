Imports System.Data.SqlClient
''' <summary>
''' Inspection of a pile splice weld. Signing saves it and returns OK.
''' </summary>
Public Class frmTabletWeldingInspection

    ''' <summary>
    ''' Key of the welding record. The same ID is used both to read the record and to update it.
    ''' </summary>
    Private m_guidID As Guid = Guid.Empty

    Public Sub New(ByVal guidWeldingID As Guid)
        InitializeComponent()
        m_guidID = guidWeldingID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Previous Page"
                ' Setting DialogResult closes the modal form without saving anything.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub PopulateForm()
        ' Only the first row is used; if no row is found, every field stays blank.
        Dim dt As DataTable = clsDBWelding.GetDataTable(New SqlParameter("@WeldingID", m_guidID))
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                ' Appending "" turns a DBNull into an empty string.
                Me.txtPileNo.Text = .Item("PileNumber") & ""
                Me.txtSpliceNo.Text = .Item("PipeNumber") & ""
                ' An inspection not made yet leaves the answers blank.
                If (.Item("IsWeldInspected") & "").ToString = "True" Then
                    Me.txtSpliceVerticalityH.Text = .Item("SpliceVerticalityH") & ""
                    Me.txtSpliceVerticalityV.Text = .Item("SpliceVerticalityV") & ""
                    ' Setting a Yes box fires its CheckedChanged handler, which already sets the
                    ' No box. The explicit assignment on the next line sets the same value again.
                    Me.chkToleranceHYes.Checked = CBool(.Item("SpliceWithInToleranceH"))
                    Me.chkToleranceHNo.Checked = Not Me.chkToleranceHYes.Checked
                    Me.chkToleranceVYes.Checked = CBool(.Item("SpliceWithInToleranceV"))
                    Me.chkToleranceVNo.Checked = Not Me.chkToleranceVYes.Checked
                    Me.chkWeldMeetInspectionYes.Checked = CBool(.Item("WeldMeetInspection"))
                    Me.chkWeldMeetInspectionNo.Checked = Not Me.chkWeldMeetInspectionYes.Checked
                    Me.txtComment.Text = .Item("InspectionComment") & ""
                    ' Marking the stored signature as complete shows it as already signed.
                    Me.InkSecureSignature1.Value = .Item("InspectorSignature") & ""
                    Me.InkSecureSignature1.SignatureComplete = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Checks the answers in screen order; the first one missing is named and nothing is saved.
    ''' </summary>
    Private Function SaveData() As Boolean
        ' The verticality values are stored as the trimmed text, not as parsed numbers.
        Dim strVerticalityH As String = Me.txtSpliceVerticalityH.Text.Trim
        Dim strVerticalityV As String = Me.txtSpliceVerticalityV.Text.Trim

        If strVerticalityH.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please enter Splice Verticality - H:")
            Return False
        End If
        ' IsNumeric accepts text such as "1.250" or "-0.5" and rejects "abc".
        If Not IsNumeric(strVerticalityH) Then
            clsGeneralMethods.ShowMsg("Invalid number for Splice Verticality - H.")
            Return False
        End If
        ' Once either box of a pair has changed, the pair handlers keep exactly one of them
        ' checked. Both boxes clear therefore means the question was never answered.
        If Me.chkToleranceHYes.Checked = False And Me.chkToleranceHNo.Checked = False Then
            clsGeneralMethods.ShowMsg("Please specify Within Tolerance - H:")
            Return False
        End If
        If strVerticalityV.Length = 0 Then
            clsGeneralMethods.ShowMsg("Please enter Splice Verticality - V:")
            Return False
        End If
        If Not IsNumeric(strVerticalityV) Then
            clsGeneralMethods.ShowMsg("Invalid number for Splice Verticality - V.")
            Return False
        End If
        If Me.chkToleranceVYes.Checked = False And Me.chkToleranceVNo.Checked = False Then
            clsGeneralMethods.ShowMsg("Please specify Within Tolerance - V:")
            Return False
        End If
        If Me.chkWeldMeetInspectionYes.Checked = False And Me.chkWeldMeetInspectionNo.Checked = False Then
            clsGeneralMethods.ShowMsg("Please specify Weld Meets Inspection:")
            Return False
        End If

        ' Only the Yes boxes are stored, because each No box is their opposite. Setting
        ' IsWeldInspected to True makes PopulateForm show these answers the next time the form
        ' opens.
        clsDBWelding.Update(m_guidID, New SqlParameter("@SpliceVerticalityH", strVerticalityH), _
                            New SqlParameter("@SpliceVerticalityV", strVerticalityV), _
                            New SqlParameter("@SpliceWithInToleranceH", Me.chkToleranceHYes.Checked), _
                            New SqlParameter("@SpliceWithInToleranceV", Me.chkToleranceVYes.Checked), _
                            New SqlParameter("@WeldMeetInspection", Me.chkWeldMeetInspectionYes.Checked), _
                            New SqlParameter("@InspectionComment", Me.txtComment.Text.Trim), _
                            New SqlParameter("@InspectorSignature", Me.InkSecureSignature1.Value), _
                            New SqlParameter("@InspectorSignDate", DateTime.Now), _
                            New SqlParameter("@IsWeldInspected", True), _
                            New SqlParameter("@ModifiedDate", DateTime.Now))
        clsGeneralMethods.SetDataMofified(True)
        Return True
    End Function

    Private Sub frmTabletWeldingInspection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            Me.InkSecureSignature1.SignersName = g_strLogonFullName
            PopulateForm()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Signing is what triggers the save. There is no separate save button.
    ''' </summary>
    Private Sub InkSecureSignature1_Signed(ByVal sender As Object, ByVal e As System.EventArgs) Handles InkSecureSignature1.Signed
        Try
            If SaveData() Then
                ' OK closes the modal form and tells the caller that the inspection was saved.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' The signature is taken again once the answers are complete.
                btnReset_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
            ' The signature is also cleared when the save throws, so the user must sign again.
            btnReset_Click(Nothing, Nothing)
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' The signer's name is set again after Reset, so the next signature still carries the
        ' logged-on full name.
        Me.InkSecureSignature1.Reset()
        Me.InkSecureSignature1.SignersName = g_strLogonFullName
    End Sub

#Region "Keypads"
    ''' <summary>
    ''' One handler serves both boxes and picks its prompt by which text box sent the click. The
    ''' keypad value is shown with three decimals, so 0.5 becomes "0.500".
    ''' </summary>
    Private Sub txtSpliceVerticality_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpliceVerticalityH.Click, txtSpliceVerticalityV.Click
        Dim txt As TextBox = CType(sender, TextBox)
        Dim strPrompt As String = "Splice Verticality Measurement H:"
        If txt Is Me.txtSpliceVerticalityV Then strPrompt = "Splice Verticality Measurement V:"
        Using frm As New frmKeypadNumeric(strPrompt, txt.Text)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = frm.Value.ToString("N3")
            End If
        End Using
    End Sub

    Private Sub txtComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.Click
        ' The keypad starts from the current comment, so the user edits it rather than retyping
        ' it.
        Using frm As New frmKeypadAlpha("Enter Inspection Comment:")
            frm.Value = Me.txtComment.Text
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtComment.Text = frm.Value
            End If
        End Using
    End Sub
#End Region

#Region "Yes / No pairs"
    ' Each pair is kept opposite, so checking or clearing one box sets the other.
    Private Sub chkToleranceHYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToleranceHYes.CheckedChanged
        ' Each pair stops after one round. Setting No from Yes fires No's handler, which sets Yes
        ' to the value it already has, so no further change is raised.
        chkToleranceHNo.Checked = Not chkToleranceHYes.Checked
    End Sub

    Private Sub chkToleranceHNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToleranceHNo.CheckedChanged
        chkToleranceHYes.Checked = Not chkToleranceHNo.Checked
    End Sub

    Private Sub chkToleranceVYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToleranceVYes.CheckedChanged
        chkToleranceVNo.Checked = Not chkToleranceVYes.Checked
    End Sub

    Private Sub chkToleranceVNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkToleranceVNo.CheckedChanged
        chkToleranceVYes.Checked = Not chkToleranceVNo.Checked
    End Sub

    Private Sub chkWeldMeetInspectionYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWeldMeetInspectionYes.CheckedChanged
        chkWeldMeetInspectionNo.Checked = Not chkWeldMeetInspectionYes.Checked
    End Sub

    Private Sub chkWeldMeetInspectionNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWeldMeetInspectionNo.CheckedChanged
        chkWeldMeetInspectionYes.Checked = Not chkWeldMeetInspectionNo.Checked
    End Sub
#End Region

End Class

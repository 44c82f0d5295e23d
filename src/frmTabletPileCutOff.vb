Imports System.Data.SqlClient
''' <summary>
''' One cut-off of a driven pile. The levels and the expected off-cut come from the caller; an
''' empty ID records a new cut-off, any other ID loads and updates that one.
''' </summary>
Public Class frmTabletPileCutOff

    ''' <summary>
    ''' Guid.Empty means the form records a new cut-off; any other value selects the stored one.
    ''' </summary>
    Private m_guidID As Guid = Guid.Empty
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' The two levels and the expected length are kept as text. They are shown in Load and sent
    ''' only by Insert, because Update leaves the stored values unchanged.
    ''' </summary>
    Private m_strCutOffLevelAboveSite As String = ""
    Private m_strCutOffLevelAbovePlatform As String = ""
    Private m_strExpectedLengthOffCut As String = ""

    Public Sub New(ByVal guidID As Guid, ByVal strPileNo As String, ByVal strCutOffLevelAboveSite As String, _
                   ByVal strCutOffLevelAbovePlatform As String, ByVal strExpectedLengthOffCut As String)
        InitializeComponent()
        m_guidID = guidID
        m_strPileNo = strPileNo
        m_strCutOffLevelAboveSite = strCutOffLevelAboveSite
        m_strCutOffLevelAbovePlatform = strCutOffLevelAbovePlatform
        m_strExpectedLengthOffCut = strExpectedLengthOffCut
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Save"
                Try
                    ' The trimmed text is both validated and saved; the parsed number is thrown
                    ' away.
                    Dim strActualOffCutLength As String = Me.txtActualOffCutLength.Text.Trim

                    If strActualOffCutLength.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Actual Off-Cut Length.")
                        Me.txtActualOffCutLength.Focus()
                        ' Exit Select leaves the Save case without closing, so the form stays open
                        ' with focus on the field.
                        Exit Select
                    End If

                    Try
                        ' This parse only checks the text. Decimal.Parse accepts group separators,
                        ' so the keypad's "1,250.500" passes under en-US and is stored as that
                        ' text.
                        Decimal.Parse(strActualOffCutLength)
                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Actual Off-Cut Length.")
                        Me.txtActualOffCutLength.Focus()
                        Exit Select
                    End Try

                    If clsGeneralMethods.ShowMsg("Are you sure you want to Save and Close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        If m_guidID = Guid.Empty Then
                            ' New Guid throws if the current location ID is malformed, and the
                            ' outer Catch shows the message with the form still open.
                            clsDBPileCutOff.Insert(New Guid(g_strCurrentLocationID), m_strPileNo, m_strCutOffLevelAboveSite, m_strCutOffLevelAbovePlatform, _
                                                   Me.chkMarkedLevelOnPile.Checked, m_strExpectedLengthOffCut, strActualOffCutLength, _
                                                   Me.chkExpectedNActLengthMatch.Checked, Me.chkMarkedPileNoOnOffCut.Checked, Me.txtOperator.Text, _
                                                   Me.dtpDate.Value, DateTime.Now, DateTime.Now, Nothing, Nothing, Nothing, Me.txtComment.Text.Trim)
                        Else
                            ' Only the fields editable here are sent, so the pile number, both
                            ' levels and the expected length keep their stored values.
                            clsDBPileCutOff.Update(m_guidID, New SqlParameter("@MarkedLevelOnPile", Me.chkMarkedLevelOnPile.Checked), _
                                                   New SqlParameter("@ActualOffCutLength", strActualOffCutLength), _
                                                   New SqlParameter("@ExpectedNActLengthMatch", Me.chkExpectedNActLengthMatch.Checked), _
                                                   New SqlParameter("@MarkedPileNoOnOffCut", Me.chkMarkedPileNoOnOffCut.Checked), _
                                                   New SqlParameter("@CutOffBy", Me.txtOperator.Text), _
                                                   New SqlParameter("@CutOffDate", Me.dtpDate.Value), _
                                                   New SqlParameter("@Comment", Me.txtComment.Text.Trim), _
                                                   New SqlParameter("@ModifiedDate", DateTime.Now))
                        End If
                        ' The flag is raised only after the insert or update returns; a failure
                        ' jumps to the Catch and skips both this line and the close.
                        clsGeneralMethods.SetDataMofified(True)
                        Me.Close()
                    End If
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Close"
                ' Close discards unsaved edits after confirmation.
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub PopulateForm()
        ' The cut-off is read by its ID, and only the first row is used.
        Dim dt As DataTable = clsDBPileCutOff.GetDataTable(New SqlParameter("@PileCutOffID", m_guidID))
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                ' A NULL date keeps the picker's default.
                If Not IsDBNull(.Item("CutOffDate")) Then Me.dtpDate.Value = CDate(.Item("CutOffDate"))
                Me.txtActualOffCutLength.Text = .Item("ActualOffCutLength") & ""
                ' Each check box is set by comparing text with "True". A bit column gives "True"
                ' or "False", and DBNull gives "", which leaves the box unchecked.
                Me.chkMarkedLevelOnPile.Checked = (.Item("MarkedLevelOnPile") & "").ToString = "True"
                Me.chkExpectedNActLengthMatch.Checked = (.Item("ExpectedNActLengthMatch") & "").ToString = "True"
                Me.chkMarkedPileNoOnOffCut.Checked = (.Item("MarkedPileNoOnOffCut") & "").ToString = "True"
                Me.txtComment.Text = .Item("Comment") & ""
            End With
        End If
    End Sub

    Private Sub frmTabletPileCutOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            ' PopulateForm never sets the operator, so updating a stored cut-off sends the
            ' logged-on user as CutOffBy.
            Me.txtOperator.Text = g_strLogonFullName
            Me.txtPileNo.Text = m_strPileNo
            Me.txtCutOffLevelAboveSite.Text = m_strCutOffLevelAboveSite
            Me.txtCutOffLevelAbovePlatform.Text = m_strCutOffLevelAbovePlatform
            Me.txtExpectedOffCutLength.Text = m_strExpectedLengthOffCut
            ' A stored cut-off is loaded only when an ID was given, after the caller's values have
            ' been shown.
            If m_guidID <> Guid.Empty Then PopulateForm()
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    Private Sub txtActualOffCutLength_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtActualOffCutLength.Click
        ' The numeric keypad starts from the current text; on cancel the text is kept.
        Using form As New frmKeypadNumeric("Enter Actual Off-Cut Length:", Me.txtActualOffCutLength.Text)
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' "N3" gives three decimals with group separators, so a value of 1250.5 becomes
                ' "1,250.500" under en-US.
                Me.txtActualOffCutLength.Text = form.Value.ToString("N3")
            End If
        End Using
    End Sub

    Private Sub txtComment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtComment.Click
        Using form As New frmKeypadAlpha("Enter Comments:")
            ' The current comment is loaded into the alpha keypad before it is shown, so the user
            ' edits it rather than retyping it.
            form.Value = Me.txtComment.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtComment.Text = form.Value
            End If
        End Using
    End Sub
End Class

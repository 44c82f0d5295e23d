''' <summary>
''' Tablet form for recording a pile clean-out. The constructor stores the record id, pile number
''' and two lengths, and Load displays them next to the logged-on user and operator. When the id is
''' not empty, Load then fills the form from the stored clean-out row through PopulateForm. The
''' explorer bar's "Save &amp; Close" item checks the entered depth and rig choice, and "Close" asks
''' for confirmation first. The Wet and Dry checkboxes are kept as opposites of each other.
''' </summary>
Public Class frmTabletPileCleanout
    ''' <summary>
    ''' Nothing gives Guid.Empty here, and Load treats that value as "no saved record" and skips
    ''' PopulateForm.
    ''' </summary>
    Private m_guidID As Guid = Nothing
    Private m_pileNo As String = ""
    Private m_decCleanedOutLength As Decimal
    Private m_decDepthToSoilPlug As Decimal

    Public Sub New(ByVal guidID As Guid, ByVal pileNo As String, ByVal decCleanedOutLength As Decimal, ByVal decDepthToSoilPlug As Decimal)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_guidID = guidID
        Me.m_pileNo = pileNo
        Me.m_decCleanedOutLength = decCleanedOutLength
        Me.m_decDepthToSoilPlug = decDepthToSoilPlug
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Dim rigNo As String
        Dim operatorName As String
        Dim actualDepth As String
        Dim blnIsWet As Boolean
        Dim strIsWet As String

        Select Case e.Item.Key
            Case "Save & Close"

                Try
                    rigNo = Me.cboRigNo.Text.Trim
                    operatorName = Me.txtOperator.Text.Trim
                    actualDepth = Me.txtActualDepth.Text.Trim
                    blnIsWet = Me.chkWet.Checked
                    ' A checked Wet box gives "Wet", and anything else gives "Dry".
                    strIsWet = "Wet"

                    If blnIsWet = False Then
                        strIsWet = "Dry"
                    End If

                    'Validation
                    If actualDepth.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Actual Depth Drilled Out.")
                        Me.txtActualDepth.Focus()
                        Exit Sub
                    End If

                    ' Index 0 is the entry Load selects by default, so the user must choose a
                    ' different rig.
                    If Me.cboRigNo.SelectedIndex = 0 Then
                        clsGeneralMethods.ShowMsg("Please Select Pre-drill Rig #.")
                        Me.cboRigNo.Focus()
                        Exit Sub
                    End If

                    Try
                        ' The parsed value is discarded, so this only checks the text. "12.5"
                        ' passes, and "abc" throws and returns focus to the field.
                        Decimal.Parse(actualDepth)

                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Actual Depth Drilled Out.")
                        Me.txtActualDepth.Focus()
                        Exit Sub
                    End Try

                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                    Exit Sub
                End Try

            Case "Close"
                ' ShowMsg returns the button pressed, and the form closes only on Yes.
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If
        End Select

    End Sub

    Private Sub PopulateForm()
        Dim sqlParam(0) As SqlClient.SqlParameter
        sqlParam(0) = New SqlClient.SqlParameter("@CleanOutBackfillID", Me.m_guidID)
        ' The query is filtered by the form's record id. Only the first returned row is used, and
        ' with no rows the defaults stay.
        Dim objDT As DataTable = clsDBCleanOutBackfill.GetDataTable(sqlParam)

        If objDT.Rows.Count > 0 Then
            With objDT.Rows(0)
                Me.dtpDate.Value = CType(.Item("ProcessDate"), Date)
                ' Appending "" turns a null column into an empty string instead of failing.
                Me.txtActualDepth.Text = .Item("ActualLength") & ""
                Me.cboRigNo.Text = .Item("DrillRigNo") & ""
            End With
        End If
    End Sub

    Private Sub frmTabletPileCleanout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblUserName.Text = g_strLogonShortName
        Me.txtOperator.Text = g_strLogonFullName

        ' These decimals are converted implicitly to their text form for display.
        Me.txtDepthToCleanOut.Text = Me.m_decCleanedOutLength
        Me.txtDepthToTopSoil.Text = Me.m_decDepthToSoilPlug
        Me.txtPileNo.Text = Me.m_pileNo

        'Select the first rig number
        Me.cboRigNo.SelectedIndex = 0

        ' This runs after the defaults above, so stored values replace the default rig selection.
        If Me.m_guidID <> Nothing Then
            Me.PopulateForm()
        End If
    End Sub
    Private Sub txtActualDepth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtActualDepth.Click
        ' The keypad opens with the current text, and the field is replaced only when the keypad
        ' returns OK.
        Using frmKeypad As New frmKeypadNumeric("Enter Actual Depth Drilled Out:", Me.txtActualDepth.Text)
            If frmKeypad.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtActualDepth.Text = frmKeypad.Value
            End If
        End Using
    End Sub


    Private Sub chkWet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWet.CheckedChanged
        ' Setting chkDry fires its handler, which assigns chkWet the value it already holds, so
        ' the event does not fire again and the pair settles.
        Me.chkDry.Checked = Not Me.chkWet.Checked
    End Sub

    Private Sub chkDry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDry.CheckedChanged
        Me.chkWet.Checked = Not Me.chkDry.Checked
    End Sub
End Class

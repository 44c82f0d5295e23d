Imports System.Data.SqlClient
''' <summary>
''' One extension piece of a pile: the pipe spliced on, its length and the length trimmed off for
''' the weld preparation.
''' </summary>
Public Class frmTabletPileExt

    ''' <summary>
    ''' Empty for a new piece; otherwise the piece loaded and updated.
    ''' </summary>
    Private m_guidID As Guid = Guid.Empty
    ''' <summary>
    ''' The first pipe number is shown read-only and passed as the last argument to Insert.
    ''' </summary>
    Private m_strFirstPipeNo As String = ""
    Private m_strPileNo As String = ""
    ''' <summary>
    ''' This installation record ID is passed as the first argument to Insert, which ties the piece
    ''' to the pile.
    ''' </summary>
    Private m_guidInstallRecordID As Guid = Guid.Empty

    ''' <summary>
    ''' A new piece of the pile whose first pipe is strPipeNo.
    ''' </summary>
    Public Sub New(ByVal strPipeNo As String, ByVal strPileNo As String, ByVal guidInstallRecordID As Guid)
        ' Chains with Guid.Empty so the form takes the insert path on Save.
        Me.New(Guid.Empty, strPipeNo, strPileNo, guidInstallRecordID)
    End Sub

    ''' <summary>
    ''' Passing a non-empty ID loads that piece in Load and updates it on Save.
    ''' </summary>
    Public Sub New(ByVal guidID As Guid, ByVal strPipeNo As String, ByVal strPileNo As String, ByVal guidInstallRecordID As Guid)
        InitializeComponent()
        m_guidID = guidID
        m_strFirstPipeNo = strPipeNo
        m_strPileNo = strPileNo
        m_guidInstallRecordID = guidInstallRecordID
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Select Case e.Item.Key
            Case "Save"
                Try
                    Dim strPipeNo As String = Me.txtPipeNo.Text.Trim
                    Dim strLength As String = Me.txtLength.Text.Trim
                    Dim strLengthTrimmed As String = Me.txtLengthTrimmed.Text.Trim

                    ' The fields are checked in order; the first empty one stops the save and
                    ' takes focus, so the user fixes one field at a time.
                    If strPipeNo.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Extension Piece #.")
                        Me.txtPipeNo.Focus()
                        Exit Select
                    End If

                    If strLength.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Length.")
                        Me.txtLength.Focus()
                        Exit Select
                    End If

                    If strLengthTrimmed.Length = 0 Then
                        clsGeneralMethods.ShowMsg("Please Enter Length Trimmed For Weld Prep.")
                        Me.txtLengthTrimmed.Focus()
                        Exit Select
                    End If

                    Try
                        ' Both lengths are parsed only to validate them; the trimmed strings are
                        ' what get saved.
                        Decimal.Parse(strLength)
                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Length.")
                        Me.txtLength.Focus()
                        Exit Select
                    End Try

                    Try
                        Decimal.Parse(strLengthTrimmed)
                    Catch ex As Exception
                        clsGeneralMethods.ShowMsg("Invalid number for Length Trimmed For Weld Prep.")
                        Me.txtLengthTrimmed.Focus()
                        Exit Select
                    End Try

                    If clsGeneralMethods.ShowMsg("Are you sure you want to Save and Close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        If m_guidID = Guid.Empty Then
                            ' New Guid throws on a malformed location ID, and the Catch shows it.
                            ' The operator is always the logged-on user's full name, and the empty
                            ' string and the two DateTime.Now values fill the remaining Insert
                            ' arguments.
                            clsDBPipeExtension.Insert(m_guidInstallRecordID, m_strPileNo, strPipeNo, New Guid(g_strCurrentLocationID), strLength, "", _
                                                      DateTime.Now, DateTime.Now, strLengthTrimmed, g_strLogonFullName, m_strFirstPipeNo)
                        Else
                            ' The update changes the piece number, both lengths and the operator;
                            ' the pile, the first pipe and the installation record stay as stored.
                            clsDBPipeExtension.Update(m_guidID, New SqlParameter("@PipeNumber", strPipeNo), _
                                                      New SqlParameter("@Length", strLength), _
                                                      New SqlParameter("@LengthTrimmedForWeldPrep", strLengthTrimmed), _
                                                      New SqlParameter("@OperatorName", g_strLogonFullName), _
                                                      New SqlParameter("@ModifiedDate", DateTime.Now))
                        End If
                        ' The form closes only after the save succeeds; any exception keeps it
                        ' open.
                        clsGeneralMethods.SetDataMofified(True)
                        Me.Close()
                    End If
                Catch ex As Exception
                    clsGeneralMethods.ShowMsg(ex.Message)
                End Try

            Case "Close"
                If clsGeneralMethods.ShowMsg("Are you sure you want to close this form?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub frmTabletPileExt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.pbLogo.ImageLocation = g_DPSConfiguration.LogoPath
            Me.lblUserName.Text = g_strLogonShortName
            Me.txtOperator.Text = g_strLogonFullName
            Me.txtPileNo.Text = m_strPileNo
            Me.txtFirstPipeNo.Text = m_strFirstPipeNo

            ' If no row matches the ID, the fields stay empty, yet Save still takes the update
            ' path because the ID is not empty.
            If m_guidID <> Guid.Empty Then
                Dim dt As DataTable = clsDBPipeExtension.GetDataTable(m_guidID)
                If dt.Rows.Count > 0 Then
                    Me.txtPipeNo.Text = dt.Rows(0)("PipeNumber") & ""
                    Me.txtLength.Text = dt.Rows(0)("Length") & ""
                    Me.txtLengthTrimmed.Text = dt.Rows(0)("LengthTrimmedForWeldPrep") & ""
                End If
            End If
        Catch ex As Exception
            clsGeneralMethods.ShowMsg(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The alpha keypad is preloaded with the current piece number, and cancelling keeps it.
    ''' </summary>
    Private Sub txtPipeNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtPipeNo.Click
        Using form As New frmKeypadAlpha("Enter Extension Piece #:")
            form.Value = Me.txtPipeNo.Text
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtPipeNo.Text = form.Value
            End If
        End Using
    End Sub

    ''' <summary>
    ''' One handler serves both length boxes. The sender chooses the prompt and receives the result,
    ''' so each box keeps its own value.
    ''' </summary>
    Private Sub txtLength_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtLength.Click, txtLengthTrimmed.Click
        Dim txt As TextBox = CType(sender, TextBox)
        Dim strPrompt As String = "Enter Length:"
        If txt Is Me.txtLengthTrimmed Then strPrompt = "Enter Length Trimmed For Weld Prep:"
        Using form As New frmKeypadNumeric(strPrompt, txt.Text)
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Formatting to "N3" means 2.5 is shown as "2.500", and Save accepts it because
                ' Decimal.Parse allows the format.
                txt.Text = form.Value.ToString("N3")
            End If
        End Using
    End Sub
End Class

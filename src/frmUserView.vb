''' <summary>
''' Shows users in a grid filtered by first name, last name and active flag, and lets an explorer
''' bar open add, edit and import dialogs or delete the selected row. Edit and delete rerun the
''' search afterwards so the grid shows the change, while add and import leave the grid as it was.
''' The form given to the constructor is only stored.
''' </summary>
Public Class frmUserView

    Private formParent As Form = Nothing
    ''' <summary>
    ''' Holds whichever dialog the current click opens; each one is shown modally and disposed
    ''' before the handler returns.
    ''' </summary>
    Private frm As Form

    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            ' A key not matched by any case falls through and does nothing.
            Select Case (e.Item.Key)

                Case "Add"
                    frm = New frmUserAddEdit(Nothing)
                    frm.ShowDialog()
                    frm.Dispose()
                    Return

                Case "Edit"

                    If (Me.gridView.ActiveRow IsNot Nothing) Then
                        ' The cast expects the UserID cell to hold a Guid; the search hides this
                        ' column but keeps it in the data so it can be read here.
                        Dim userID As Guid = CType(Me.gridView.ActiveRow.Cells("UserID").Value, Guid)
                        frm = New frmUserAddEdit(userID)
                        frm.ShowDialog()
                        frm.Dispose()
                        Me.btnSearch_Click(Nothing, Nothing)
                        Return
                    Else
                        MessageBox.Show("Please choose an user!")
                        Return
                    End If

                Case "Remove"

                    If (Me.gridView.ActiveRow IsNot Nothing) Then

                        If (MessageBox.Show("Are you sure you want to delete this user?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                            Dim userID As Guid = CType(Me.gridView.ActiveRow.Cells("UserID").Value, Guid)
                            Call clsDBUsers.Delete(userID)
                            Me.btnSearch_Click(Nothing, Nothing)
                        End If

                        Return
                    Else
                        MessageBox.Show("Please choose a location!")
                        Return
                    End If

                Case "Import From Excel"
                    frm = New frmUserImport(Nothing)
                    frm.ShowDialog()
                    frm.Dispose()
                    Return

            End Select

        Catch ex As Exception
            ' An exception from a dialog, the cast or the delete is shown as a message box rather
            ' than passed on.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Dim firstName As String = Me.txtFirstName.Text.Trim
        Dim lastName As String = Me.txtLastName.Text.Trim
        Dim isActive As Boolean = Me.chkIsActive.Checked

        ' Each trimmed term is wrapped in %, so typing " an " sends "%an%" and an empty box sends
        ' "%%".
        Dim dt As DataTable = clsDBUsers.GetDataTable("%" + firstName + "%", "%" + lastName + "%", isActive)
        Me.gridView.DataSource = dt
        ' The column is looked up only after binding, since the layout's columns come from the new
        ' table.
        Me.gridView.DisplayLayout.Bands(0).Columns("UserID").Hidden = True

    End Sub

End Class

' Lists modes of failure in a grid, filtered by description, and lets the user add, edit or delete
' them from an explorer bar. Each action runs the search again so the grid shows the change.
' Records are identified by the Guid in the ID column, which stays in the data but is hidden from
' view.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmModeOfFailureView
    Private formParent As Form = Nothing
    Private frm As Form
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        Me.formParent = frm
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' Nothing means a new record; ShowDialog blocks, so the refresh below runs
                    ' only after the dialog closes.
                    frm = New frmModeOfFailureAddEdit(Nothing)
                    frm.ShowDialog()
                    ' Calls the search handler directly with Nothing arguments, which it never
                    ' reads.
                    Call btnSearch_Click(Nothing, Nothing)
                Case "Edit"
                    If Not gridView.ActiveRow Is Nothing Then
                        ' The grid's data must contain an ID column holding a Guid.
                        Dim ID As Guid = gridView.ActiveRow.Cells("ID").Value
                        frm = New frmModeOfFailureAddEdit(ID)
                        frm.ShowDialog()
                        Call btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a record!")
                    End If
                Case "Remove"
                    If Not gridView.ActiveRow Is Nothing Then
                        If MessageBox.Show("Are you sure you want to delete this mode of failure?", "Confirm...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            Dim ID As Guid = gridView.ActiveRow.Cells("ID").Value
                            Call clsDBModeOfFailure.Delete(ID)
                            Call btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Please choose a record!")
                    End If
            End Select
        Catch ex As Exception
            ' Any failure, including one from Delete, is shown here, and the grid is not
            ' refreshed.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim strDescription As String = txtDescription.Text.Trim
        ' Trimmed text is wrapped in % on both sides, so "pump" becomes "%pump%".
        Dim dt As DataTable = clsDBModeOfFailure.GetModeOfFailure("%" & strDescription & "%")
        gridView.DataSource = dt
        ' The ID column is hidden after every bind because edit and delete still read it.
        gridView.DisplayLayout.Bands(0).Columns("ID").Hidden = True
    End Sub
End Class

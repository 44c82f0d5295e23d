' Searches, adds, edits and removes store locations. The search button loads the grid from
' clsDBStoreLocation using the name box and manufactory checkbox. The explorer bar's Add and Edit
' items open frmLocationAddEdit modally, and Remove deletes the selected row; each action then
' reruns the search so the grid shows the change. Errors from the bar's actions appear in a
' message box.
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmLocationView
    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) _
  Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    ' Guid.Empty goes to the dialog for a new location, where Edit passes the
                    ' selected row's ID.
                    frm = New frmLocationAddEdit(Guid.Empty)
                    frm.ShowDialog()
                    frm.Dispose()
                    ' Passing Nothing is harmless because the search reads only the text box and
                    ' checkbox.
                    Me.btnSearch_Click(Nothing, Nothing)

                Case "Edit"

                    If Me.gridLocation.ActiveRow IsNot Nothing Then
                        ' An empty cell falls back to Guid.Empty.
                        Dim strLocationID As Guid = If(Me.gridLocation.ActiveRow.Cells("LocationID").Value Is Nothing, Guid.Empty, CType(Me.gridLocation.ActiveRow.Cells("LocationID").Value, Guid))
                        frm = New frmLocationAddEdit((strLocationID))
                        frm.ShowDialog()
                        frm.Dispose()
                        Me.btnSearch_Click(Nothing, Nothing)
                    Else
                        MessageBox.Show("Please choose a location!")
                    End If

                Case "Remove"
                    If Me.gridLocation.ActiveRow IsNot Nothing Then
                        If MessageBox.Show("Are you sure you want to delete this location?", "Confirm...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Dim id As Guid = If(Me.gridLocation.ActiveRow.Cells("LocationID").Value Is Nothing, Guid.Empty, CType(Me.gridLocation.ActiveRow.Cells("LocationID").Value, Guid))

                            clsDBStoreLocation.Delete(id)

                            Me.btnSearch_Click(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Please choose a location!")
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim locationName As String = Me.txtLocationName.Text.Trim()
        Dim isManufactory As Boolean = Me.chkIsManufactory.Checked

        ' The name is wrapped in % signs, so "dock" becomes "%dock%".
        Dim dt As DataTable = clsDBStoreLocation.GetDataTable(isManufactory, "%" + locationName + "%")
        Me.gridLocation.DataSource = dt
        ' LocationID stays in each row so Edit and Remove can read it, but it is hidden from view.
        gridLocation.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True

    End Sub

    Private formParent As Form = Nothing
    Private frm As Form

End Class

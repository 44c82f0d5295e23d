''' <summary>
''' Shows the weld procedure records from the mWeldProcedure table in a grid and lets the user add,
''' delete and edit them, with each edited cell written straight back to the database. The Load
''' handler fills the grid through GetWeldProcedureList, which keeps its SqlDataAdapter in
''' m_daAdapter. The cell-update handler reuses that adapter, so the grid must be loaded before any
''' edit can be saved. Deleting goes through clsDBmWeldProcedure and then reloads the whole list.
''' </summary>
Public Class frmWeldProcedureListSearch

    Private formParent As System.Windows.Forms.Form = Nothing
    Private frm As System.Windows.Forms.Form
    Private m_strPileNumber As String = ""

    Public Sub New(ByVal frm As System.Windows.Forms.Form)
        InitializeComponent()
        Me.formParent = frm
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "New Row"
                    Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
                    row = gridView.DisplayLayout.Bands(0).AddNew
                    ' The key column is hidden, so the user cannot type a key; each new row gets a
                    ' fresh GUID here.
                    row.Cells("WeldProcedureID").Value = System.Guid.NewGuid
                Case "Delete Row"
                    ' This needs an active row and at most one selected row, so a multi-row
                    ' selection gets the prompt instead.
                    If Not gridView.ActiveRow Is Nothing AndAlso gridView.Selected.Rows.Count <= 1 Then
                        If MessageBox.Show("Are you sure you want to delete this record?", "Confirmation", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                            Dim WeldProcedureID As System.Guid = gridView.ActiveRow.Cells("WeldProcedureID").Value
                            clsDBmWeldProcedure.Delete(WeldProcedureID)
                            ' The Load handler is called directly to refresh the grid, which also
                            ' replaces m_daAdapter.
                            frmWeldProcedureListSearch_Load(Nothing, Nothing)
                        End If
                    Else
                        clsGeneralMethods.ShowMsg("Please choose a record!")
                    End If
                Case "Close"
                    Me.Close()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmWeldProcedureListSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable = GetWeldProcedureList()
            gridView.DataSource = dt
            gridView.DisplayLayout.Bands(0).Columns("WeldProcedureID").Hidden = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles gridView.AfterCellUpdate
        Try
            ' The row is committed first so the edit reaches the bound DataTable before the
            ' adapter writes it.
            gridView.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.CommitRow)

            Me.gridView.UpdateData()

            ' The builder derives its commands from the adapter's SELECT statement.
            Dim objSqlCommandBuilder As New System.Data.SqlClient.SqlCommandBuilder(m_daAdapter)
            objSqlCommandBuilder.GetUpdateCommand()
            m_daAdapter.AcceptChangesDuringFill = True
            m_daAdapter.AcceptChangesDuringUpdate = True
            m_daAdapter.Update(gridView.DataSource)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Reverts every pending change in the table, so the grid matches what was last
            ' accepted.
            CType(gridView.DataSource, DataTable).RejectChanges()
        End Try
    End Sub

    Private m_daAdapter As System.Data.SqlClient.SqlDataAdapter
    Private Function GetWeldProcedureList() As DataTable
        Dim dt As New DataTable("mWeldProcedure")
        Try
            Dim strSQL As String = "SELECT [WeldProcedureID], [WeldProcedure] FROM [mWeldProcedure] ORDER BY [WeldProcedure]"

            ' Any earlier adapter is disposed before it is replaced on each reload.
            If m_daAdapter Is Nothing = False Then m_daAdapter.Dispose()
            m_daAdapter = New System.Data.SqlClient.SqlDataAdapter(strSQL, g_strConnectionString)
            m_daAdapter.Fill(dt)

        Catch ex As Exception
            ' Errors are passed to the caller, and the Load handler shows them in a message box.
            Throw ex
        End Try
        Return dt
    End Function

End Class
